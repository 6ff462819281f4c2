''' <summary>
''' Holds one export layout for payment-order files: file type, field separator, text qualifier and
''' code page, plus an ordered collection of field definitions in Pola. The four scalar settings go
''' to and from the tbFormatyEkspPP row through the base-class hooks SetSqlFields, SetSqlParams and
''' FillObjectFromDb. BeforeUpdate and AfterUpdate handle the field collection: it is cleared and
''' saved before a delete, and saved after an insert or update. GetLines walks a package's
''' transfers, and GetLine turns each one into a line by joining the field values.
''' CreateFormatPredefiniowany fills a layout with one of three bank presets through AddPole, and
''' Pola loads its collection lazily.
''' </summary>
Public Class CFormatEkspPP
    Inherits CBaseDbObjectItem

    ''' <summary>
    ''' Stored as an integer in the TypPliku column; TypPlikuAsString turns 1 into "txt" and 2 into
    ''' "csv".
    ''' </summary>
    Public Enum eTypPliku
        Txt = 1
        Csv = 2
    End Enum

    ''' <summary>
    ''' Each member's value is the standard Windows code page number (1250, 28592, 65001), and that
    ''' number is what gets written to the CodePage column.
    ''' </summary>
    Public Enum eCodePage
        WIN_1250 = 1250
        ISO_8859_2 = 28592
        UTF8 = 65001
    End Enum

    ''' <summary>
    ''' Each value selects one Case in CreateFormatPredefiniowany; no other value adds any fields.
    ''' </summary>
    Public Enum eFormatPredefiniowany
        BankPocztowyMulticahElixirO = 0
        PkoBPElixirO = 1
        PeKaOSaProfficePli = 2
    End Enum


    ''' <summary>
    ''' These defaults hold until FillObjectFromDb or a preset overwrites them; with them, fields
    ''' are joined by commas and text is wrapped in double quotes.
    ''' </summary>
    Public TypPliku As eTypPliku = eTypPliku.Txt
    Public SeparatorPol As String = ","
    Public SeparatorTekstu As String = ControlChars.Quote
    Public CodePage As eCodePage = eCodePage.UTF8

    ''' <summary>
    ''' Created with this object as owner; the constructor that sets Db creates it again, and so
    ''' does each load from the database.
    ''' </summary>
    Private mvarPola As New CPolaEkspPP(Me)

    Friend Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' The collection is created again after Db is assigned, so the one this object keeps is built
    ''' once the owner has its database.
    ''' </summary>
    Public Sub New(lObjDb As CDb)
        Me.New
        Me.Db = lObjDb
        mvarPola = New CPolaEkspPP(Me)
    End Sub
    ''' <summary>
    ''' An Id of zero or less skips Fill and leaves a blank object with the default settings.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill, so it is already set while the row loads.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbFormatyEkspPP"
    End Function

    Public Overrides Function FriendName() As String
        Return "Format pliku eksportu poleceń przelewu"
    End Function

    ''' <summary>
    ''' The four column names are appended after the base list and kept in step with the parameters
    ''' in SetSqlParams and the columns read in FillObjectFromDb.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("TypPliku")
        lTbFields.Add("SeparatorPol")
        lTbFields.Add("SeparatorTekstu")
        lTbFields.Add("CodePage")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            ' Only insert and update commands get the four extra parameters; a delete gets only
            ' whatever the base class adds.
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypPliku", CObj(TypPliku)))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SeparatorPol", CObj(SeparatorPol)))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SeparatorTekstu", CObj(SeparatorTekstu)))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@CodePage", CObj(CodePage)))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' Integer columns are assigned straight to the enum fields; a stored number outside the
        ' enum is kept, and its AsString helper then returns an empty string.
        TypPliku = CInt(lObjRow("TypPliku"))
        SeparatorPol = CStr(lObjRow("SeparatorPol"))
        SeparatorTekstu = CStr(lObjRow("SeparatorTekstu"))
        CodePage = CInt(lObjRow("CodePage"))
        ' A new collection is made after each load, so the next read of Pola fills it for the
        ' loaded row if it reports not Filled.
        mvarPola = New CPolaEkspPP(Me)
    End Sub

    ''' <summary>
    ''' Runs only for deletes. Reading Pola loads the stored fields first; they are then cleared and
    ''' saved before the format row goes, and the result of that save becomes the result of this
    ''' hook.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        BeforeUpdate = New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If BeforeUpdate.BResult Then
                    Pola.Clear()
                    BeforeUpdate = Pola.Save
                End If
        End Select
    End Function

    ''' <summary>
    ''' After an insert or update, the field collection is saved only when it has fields or pending
    ''' deletions, so a layout with neither skips the save. Parent is set to this object first, and
    ''' Pola.Save's result replaces the default CRet.
    ''' </summary>
    Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
        AfterUpdate = New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert,
                 SqlCommandType.SqlCommandTypeUpdate
                'Pola
                If AfterUpdate.BResult Then
                    If Pola.Count > 0 Or Pola.DeletedItems.Count > 0 Then
                        Pola.Parent = Me
                        AfterUpdate = Pola.Save()
                    End If
                End If
        End Select
    End Function

    ''' <summary>
    ''' Lists the three code pages in a fixed order; each item's Id is the code page number. A
    ''' selected item is matched by Id, and if nothing matches, the combo's selection is left as it
    ''' was.
    ''' </summary>
    Friend Sub FillCboCodePage(lObjCbo As ComboBox, Optional lObjSelectedItem As CListItem = Nothing)
        lObjCbo.Items.Clear()
        Dim objItem As CListItem
        lObjCbo.Items.Add(New CListItem(eCodePage.WIN_1250, CodePageAsString(eCodePage.WIN_1250)))
        lObjCbo.Items.Add(New CListItem(eCodePage.ISO_8859_2, CodePageAsString(eCodePage.ISO_8859_2)))
        lObjCbo.Items.Add(New CListItem(eCodePage.UTF8, CodePageAsString(eCodePage.UTF8)))

        If Not IsNothing(lObjSelectedItem) Then
            ' Every item was just added as a CListItem, so the implicit cast in the loop holds.
            For Each objItem In lObjCbo.Items
                If objItem.Id = lObjSelectedItem.Id Then
                    lObjCbo.SelectedItem = objItem
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Gives the label shown in the combo; a value outside the enum gives an empty string.
    ''' </summary>
    Public Function CodePageAsString(lCodePage As eCodePage) As String
        Select Case lCodePage
            Case eCodePage.WIN_1250
                Return "Windows 1250"
            Case eCodePage.ISO_8859_2
                Return "ISO 8859-2"
            Case eCodePage.UTF8
                Return "UTF-8"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Same pattern as FillCboCodePage: Ids 1 and 2 with the extension as the label, and selection
    ''' matched by Id.
    ''' </summary>
    Friend Sub FillCboTypPliku(lObjCbo As ComboBox, Optional lObjSelectedItem As CListItem = Nothing)
        lObjCbo.Items.Clear()
        Dim objItem As CListItem
        lObjCbo.Items.Add(New CListItem(eTypPliku.Txt, "txt"))
        lObjCbo.Items.Add(New CListItem(eTypPliku.Csv, "csv"))

        If Not IsNothing(lObjSelectedItem) Then
            For Each objItem In lObjCbo.Items
                If objItem.Id = lObjSelectedItem.Id Then
                    lObjCbo.SelectedItem = objItem
                End If
            Next
        End If
    End Sub

    Public Function TypPlikuAsString(lTypPliku As eTypPliku) As String
        Select Case lTypPliku
            Case eTypPliku.Txt
                Return "txt"
            Case eTypPliku.Csv
                Return "csv"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' For Csv this returns "Plik (*.csv)|*.csv"; for a file type outside the enum the extension is
    ''' empty, giving "Plik (*.)|*.".
    ''' </summary>
    Public Function GetSaveFileDlgFilter() As String
        Return "Plik (*." & TypPlikuAsString(TypPliku) & ")|*." & TypPlikuAsString(TypPliku) & ""
    End Function

    ''' <summary>
    ''' Joins one line per transfer in the package's order. Each line ends with CRLF, so the text
    ''' ends with CRLF too; an empty package gives an empty string.
    ''' </summary>
    Public Function GetLines(lObjPaczkaPolecen As CPaczkaPolecenPrzelewu) As String
        Dim strLines As String = ""
        Dim objPrzelew As CPoleceniePrzelewu
        For Each objPrzelew In lObjPaczkaPolecen.PoleceniaPrzelewu
            strLines &= GetLine(objPrzelew)
        Next
        GetLines = strLines
    End Function

    ''' <summary>
    ''' Builds one line. SeparatorPol is added before every field but the first. Numeric and
    ''' date values are written bare. Text and subfield text are wrapped in SeparatorTekstu when it
    ''' is non-empty. With the defaults, a constant numeric "110" followed by a text field "51"
    ''' gives 110,"51" plus CRLF.
    ''' </summary>
    Private Function GetLine(lObjPoleceniePrzelewu As CPoleceniePrzelewu) As String
        Dim strLine As String = ""
        Dim objPoleEkspPP As CPoleEkspPP = Nothing
        Dim blnPierwszePole As Boolean = True
        ' Column order follows the order in which the collection yields its fields.
        For Each objPoleEkspPP In Pola
            ' The check looks at the field position, not at the text built so far.
            strLine += IIf(blnPierwszePole, "", SeparatorPol)
            blnPierwszePole = False
            ' A field type outside these four cases adds only its separator, so the column count
            ' stays the same.
            Select Case objPoleEkspPP.TypPola
                Case CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypPola.Data
                    ' Width and formatting of the value are decided inside GetValueFromPrzelew;
                    ' nothing here pads or trims it.
                    strLine &= objPoleEkspPP.GetValueFromPrzelew(lObjPoleceniePrzelewu)
                Case CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypPola.PodpolaTekst
                    If SeparatorTekstu <> "" Then
                        strLine &= SeparatorTekstu & objPoleEkspPP.GetValueFromPrzelew(lObjPoleceniePrzelewu) & SeparatorTekstu
                    Else
                        strLine &= objPoleEkspPP.GetValueFromPrzelew(lObjPoleceniePrzelewu)
                    End If
            End Select
        Next
        ' Every line, the last one included, is ended here.
        strLine &= vbCrLf
        GetLine = strLine
    End Function

    ''' <summary>
    ''' Sets the name, separators and code page, then appends the preset's fields to Pola in export
    ''' order. Nothing is cleared first, so calling this on a layout that already has fields adds
    ''' the preset's fields after them. Each preset defines sixteen fields.
    ''' </summary>
    Public Sub CreateFormatPredefiniowany(lFormatPredefiniowany As eFormatPredefiniowany)
        Dim objPoleEksp As CPoleEkspPP = Nothing
        Select Case lFormatPredefiniowany
            Case eFormatPredefiniowany.BankPocztowyMulticahElixirO
                Nazwa = "Bank Pocztowy - Multicash / Elixir-O"
                SeparatorPol = ","
                SeparatorTekstu = ControlChars.Quote
                CodePage = eCodePage.UTF8
                ' AddPole arguments are name, field type, value kind, maximum length, constant,
                ' format string, subfield count and subfield length.
                AddPole("Typ operacji", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.Stala, 3, "110")
                ' The format "yyyyMMdd" writes the date as eight digits, year then month then day,
                ' matching the length of 8.
                AddPole("Data płatności", CPoleEkspPP.eTypPola.Data, CPoleEkspPP.eTypWartosci.DataPrzelewu, 8, , "yyyyMMdd")
                AddPole("Kwota operacji", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.KwotaWGroszach, 0, , "0")
                AddPole("Nr rozliczeniowy banku zleceniodawcy", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.NrRozliczZlec, 8)
                AddPole("Wartość 0", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.Stala, 1, "0")
                ' In this preset both account numbers are Numeryczne, so they are written without
                ' quotes.
                AddPole("Nr rachunku zleceniodawcy", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.NrRachunkuZlec, 26)
                AddPole("Nr rachunku beneficjenta", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.NrRachunkuBenef, 26)
                ' Four subfields of 35 characters give the maximum of 140, since 4 × 35 = 140.
                AddPole("Nazwa i adres zleceniodawcy", CPoleEkspPP.eTypPola.PodpolaTekst, CPoleEkspPP.eTypWartosci.NazwaAdresZlec, 140, , , 4, 35)
                AddPole("Nazwa i adres beneficjenta", CPoleEkspPP.eTypPola.PodpolaTekst, CPoleEkspPP.eTypWartosci.NazwaAdresBenef, 140, , , 4, 35)
                AddPole("Wartość 0", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.Stala, 1, "0")
                AddPole("Nr rozliczeniowy banku beneficjenta", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.NrRozliczBenef, 8)
                '!!!!!!!!!!!Tytuł płatności
                objPoleEksp = New CPoleEkspPP(Me)
                objPoleEksp.Nazwa = "Tytuł płatności"
                objPoleEksp.TypPola = CPoleEkspPP.eTypPola.PodpolaTekst
                objPoleEksp.TypWartosci = CPoleEkspPP.eTypWartosci.FormulaDlaTypuPrzelewu
                objPoleEksp.IloscPodpol = 4
                objPoleEksp.DlugoscPodpola = 35
                objPoleEksp.MaxDlugosc = 140
                objPoleEksp.FormatString = "0"
                objPoleEksp.SetFormulaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwykly, "{TytulPlatnosci}")
                ' The split template here uses {KwotaVatWGroszach} with format "0". The PKO and
                ' Pekao presets use {KwotaVat} with "0.00" instead.
                objPoleEksp.SetFormulaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwyklySplit, "/VAT/{KwotaVatWGroszach}/IDC/{NumerBenef}/INV/{NrDokumentu}/TXT/{TytulPlatnosci}")
                Pola.Add(objPoleEksp)

                ' With the default separators, these two empty constant text fields add ,"","" to
                ' the line.
                AddPole("Pole puste """"", CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypWartosci.Stala, 0)
                AddPole("Pole puste """"", CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypWartosci.Stala, 0)
                ' Constant chosen by transfer type: 51 for an ordinary transfer, 53 for a split
                ' transfer, as in the other layouts.
                objPoleEksp = New CPoleEkspPP(Me)
                objPoleEksp.Nazwa = "Klasyfikacja polecenia"
                objPoleEksp.TypPola = CPoleEkspPP.eTypPola.Tekst
                objPoleEksp.TypWartosci = CPoleEkspPP.eTypWartosci.StalaDlaTypuPrzelewu
                objPoleEksp.IloscPodpol = 0
                objPoleEksp.DlugoscPodpola = 0
                objPoleEksp.MaxDlugosc = 2
                objPoleEksp.FormatString = ""
                objPoleEksp.SetStalaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwykly, "51")
                objPoleEksp.SetStalaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwyklySplit, "53")
                Pola.Add(objPoleEksp)
                ' The final empty field is the last column, so each line ends with ,"" before the
                ' CRLF.
                AddPole("Pole puste", CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypWartosci.Stala, 0)
            Case eFormatPredefiniowany.PkoBPElixirO
                Nazwa = "PKO BP - Elixir-O"
                SeparatorPol = ","
                SeparatorTekstu = ControlChars.Quote
                ' Differs from the Bank Pocztowy preset in its code page and in writing the
                ' account numbers as quoted text.
                CodePage = eCodePage.ISO_8859_2
                AddPole("Typ komunikatu", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.Stala, 3, "110")
                AddPole("Data płatności", CPoleEkspPP.eTypPola.Data, CPoleEkspPP.eTypWartosci.DataPrzelewu, 8, , "yyyyMMdd")
                AddPole("Kwota płatności [gr]", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.KwotaWGroszach, 0, , "0")
                AddPole("Nr rozliczeniowy banku zleceniodawcy", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.NrRozliczZlec, 8)
                AddPole("Wartość 0", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.Stala, 1, "0")
                ' As a Tekst field, the account number is wrapped in SeparatorTekstu, unlike the
                ' bare Numeryczne account in the Bank Pocztowy preset.
                AddPole("Nr rachunku zleceniodawcy", CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypWartosci.NrRachunkuZlec, 26)
                AddPole("Nr rachunku beneficjenta", CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypWartosci.NrRachunkuBenef, 26)
                AddPole("Nazwa i adres zleceniodawcy", CPoleEkspPP.eTypPola.PodpolaTekst, CPoleEkspPP.eTypWartosci.NazwaAdresZlec, 140, , , 4, 35)
                AddPole("Nazwa i adres beneficjenta", CPoleEkspPP.eTypPola.PodpolaTekst, CPoleEkspPP.eTypWartosci.NazwaAdresBenef, 140, , , 4, 35)
                AddPole("Wartość 0", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.Stala, 1, "0")
                AddPole("Nr rozliczeniowy banku beneficjenta", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.NrRozliczBenef, 8)
                '!!!!!!!!!szczegóły płatności
                objPoleEksp = Nothing
                objPoleEksp = New CPoleEkspPP(Me)
                objPoleEksp.Nazwa = "Szczegóły płatności"
                objPoleEksp.TypPola = CPoleEkspPP.eTypPola.PodpolaTekst
                objPoleEksp.TypWartosci = CPoleEkspPP.eTypWartosci.FormulaDlaTypuPrzelewu
                objPoleEksp.IloscPodpol = 4
                objPoleEksp.DlugoscPodpola = 35
                objPoleEksp.MaxDlugosc = 140
                objPoleEksp.FormatString = "0.00"
                objPoleEksp.SetFormulaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwykly, "{TytulPlatnosci}")
                ' In the split template, the VAT amount is formatted with this field's "0.00"
                ' format string.
                objPoleEksp.SetFormulaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwyklySplit, "/VAT/{KwotaVat}/IDC/{NumerBenef}/INV/{NrDokumentu}/TXT/{TytulPlatnosci}")
                Pola.Add(objPoleEksp)

                AddPole("Pole puste """"", CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypWartosci.Stala, 0)
                AddPole("Pole puste """"", CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypWartosci.Stala, 0)
                objPoleEksp = Nothing
                objPoleEksp = New CPoleEkspPP(Me)
                objPoleEksp.Nazwa = "Typ dokumentu"
                objPoleEksp.TypPola = CPoleEkspPP.eTypPola.Tekst
                objPoleEksp.TypWartosci = CPoleEkspPP.eTypWartosci.StalaDlaTypuPrzelewu
                objPoleEksp.IloscPodpol = 4
                objPoleEksp.DlugoscPodpola = 35
                objPoleEksp.MaxDlugosc = 0
                objPoleEksp.FormatString = ""
                objPoleEksp.SetStalaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwykly, "51")
                objPoleEksp.SetStalaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwyklySplit, "53")
                Pola.Add(objPoleEksp)

                AddPole("Pole puste", CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypWartosci.Stala, 0)
            Case eFormatPredefiniowany.PeKaOSaProfficePli
                Nazwa = "Peko SA - ProfficePli"
                SeparatorPol = ","
                SeparatorTekstu = ControlChars.Quote
                CodePage = eCodePage.UTF8
                ' Field for field, this matches the PKO BP preset, including the quoted account
                ' numbers and the "0.00" VAT formula. Only the generic names PLI_1 to PLI_16 and
                ' the UTF-8 code page differ.
                AddPole("PLI_1", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.Stala, 3, "110")
                AddPole("PLI_2", CPoleEkspPP.eTypPola.Data, CPoleEkspPP.eTypWartosci.DataPrzelewu, 8, , "yyyyMMdd")
                AddPole("PLI_3", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.KwotaWGroszach, 0, , "0")
                AddPole("PLI_4", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.NrRozliczZlec, 8)
                AddPole("PLI_5", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.Stala, 1, "0")
                AddPole("PLI_6", CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypWartosci.NrRachunkuZlec, 26)
                AddPole("PLI_7", CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypWartosci.NrRachunkuBenef, 26)
                AddPole("PLI_8", CPoleEkspPP.eTypPola.PodpolaTekst, CPoleEkspPP.eTypWartosci.NazwaAdresZlec, 140, , , 4, 35)
                AddPole("PLI_9", CPoleEkspPP.eTypPola.PodpolaTekst, CPoleEkspPP.eTypWartosci.NazwaAdresBenef, 140, , , 4, 35)
                AddPole("PLI_10", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.Stala, 1, "0")
                AddPole("PLI_11", CPoleEkspPP.eTypPola.Numeryczne, CPoleEkspPP.eTypWartosci.NrRozliczBenef, 8)
                objPoleEksp = Nothing
                objPoleEksp = New CPoleEkspPP(Me)
                objPoleEksp.Nazwa = "PLI_12"
                objPoleEksp.TypPola = CPoleEkspPP.eTypPola.PodpolaTekst
                objPoleEksp.TypWartosci = CPoleEkspPP.eTypWartosci.FormulaDlaTypuPrzelewu
                objPoleEksp.IloscPodpol = 4
                objPoleEksp.DlugoscPodpola = 35
                objPoleEksp.MaxDlugosc = 140
                objPoleEksp.FormatString = "0.00"
                objPoleEksp.SetFormulaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwykly, "{TytulPlatnosci}")
                objPoleEksp.SetFormulaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwyklySplit, "/VAT/{KwotaVat}/IDC/{NumerBenef}/INV/{NrDokumentu}/TXT/{TytulPlatnosci}")
                Pola.Add(objPoleEksp)

                AddPole("PLI_13", CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypWartosci.Stala, 0) '"" bez znaczenia
                AddPole("PLI_14", CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypWartosci.Stala, 0) '"" bez znaczenia
                objPoleEksp = Nothing
                objPoleEksp = New CPoleEkspPP(Me)
                objPoleEksp.Nazwa = "PLI_15"
                objPoleEksp.TypPola = CPoleEkspPP.eTypPola.Tekst
                objPoleEksp.TypWartosci = CPoleEkspPP.eTypWartosci.StalaDlaTypuPrzelewu
                objPoleEksp.IloscPodpol = 4
                objPoleEksp.DlugoscPodpola = 35
                objPoleEksp.MaxDlugosc = 0
                objPoleEksp.FormatString = ""
                objPoleEksp.SetStalaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwykly, "51")
                objPoleEksp.SetStalaDlaTypu(CPoleceniePrzelewu.eTyp.PrzelewZwyklySplit, "53")
                Pola.Add(objPoleEksp)

                AddPole("PLI_16", CPoleEkspPP.eTypPola.Tekst, CPoleEkspPP.eTypWartosci.Stala, 0) 'pole puste, dłogość pola rowna 0
        End Select
        ' Called once, after all sixteen fields have been added.
        Pola.SetAutoSort()
    End Sub

    ''' <summary>
    ''' Builds one field owned by this format from the given values and appends it to Pola, so the
    ''' order of calls sets the order in which fields are added.
    ''' </summary>
    Private Sub AddPole(lStrNazwa As String,
                        lTypPola As CPoleEkspPP.eTypPola,
                        lTypWartosci As CPoleEkspPP.eTypWartosci,
                        lDlugosc As Integer,
                        Optional lStalaWartosc As String = "",
                        Optional lFormatString As String = "",
                        Optional lIloscPodpol As Integer = 0,
                        Optional lDlugoscPodpola As Integer = 0
                        )
        Dim objPoleEksp As New CPoleEkspPP(Me)
        objPoleEksp.Nazwa = lStrNazwa
        objPoleEksp.TypPola = lTypPola
        objPoleEksp.TypWartosci = lTypWartosci
        objPoleEksp.StalaWartosc = lStalaWartosc
        ' CShort raises an OverflowException for counts or lengths above 32767.
        objPoleEksp.IloscPodpol = CShort(lIloscPodpol)
        objPoleEksp.DlugoscPodpola = CShort(lDlugoscPodpola)
        objPoleEksp.FormatString = lFormatString
        objPoleEksp.MaxDlugosc = lDlugosc
        Pola.Add(objPoleEksp)
    End Sub

    ''' <summary>
    ''' The first read loads the stored fields through FillCollection(False), so any read can hit
    ''' the database, including those in the hooks, GetLine and the presets. The setter makes this
    ''' object the parent of the assigned collection, and assigning Nothing throws at that step.
    ''' </summary>
    Friend Property Pola As CPolaEkspPP
        Get
            If Not mvarPola.Filled Then
                mvarPola.FillCollection(False)
            End If
            Pola = mvarPola
        End Get
        Set(value As CPolaEkspPP)
            mvarPola = value
            mvarPola.Parent = Me
        End Set
    End Property

End Class
