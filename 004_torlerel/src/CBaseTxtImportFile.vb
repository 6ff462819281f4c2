' Turns a delimited text file into import rows, and then into accounting document objects.
' LoadFile reads the whole file as bytes and decodes them with code page 1250 through GetFileText.
' GetFileRows splits the text into lines, which go to the subclass's CreateRowsCollection to fill
' Rows. A subclass's CreateDokumentyKsImport then groups Rows into CImportDokumentKs objects in
' Dokumenty, and CreateDokumentKsiegowy copies one of those into a CDokumentKsiegowy. Rows and
' Dokumenty are the state shared between these steps, so LoadFile has to succeed before the
' grouping step has anything to read.
Imports System.IO

Public MustInherit Class CBaseTxtImportFile

    Enum eFileType
        AlreTraKsiegi01
        AlreTraGalderel
        AlreTraSimple
    End Enum

    Enum eSeparatorPol
        Srednik
        Tabulator
        Przecinek
        TabulatorOrSrednik
    End Enum

    Private mvarFileText As String = ""
    Private mvarFileRows() As String
    Private mvarFileType As eFileType = eFileType.AlreTraKsiegi01
    Private mvarSeparator As String = ";"
    Private mvarSeparatrPol As eSeparatorPol = eSeparatorPol.Srednik
    Protected mvarRows As New Collection
    Protected mvarDokumenty As New Collection

    Friend MustOverride Function CreateRowsCollection(lStrFileRows() As String) As CRet
    Friend MustOverride Function CreateDokumentyKsImport() As CRet

    ''' <summary>
    ''' File type and separator mode are set only here and have no setters. Rows use the enum mode,
    ''' not the Separator string, to split lines.
    ''' </summary>
    Friend Sub New(lFileType As eFileType, lSeparatorPol As eSeparatorPol)
        mvarDokumenty = New Collection
        mvarRows = New Collection
        mvarFileType = lFileType
        mvarSeparatrPol = lSeparatorPol
        Select Case lSeparatorPol
            Case eSeparatorPol.Srednik
                mvarSeparator = ";"
            Case eSeparatorPol.Tabulator
                mvarSeparator = Microsoft.VisualBasic.ControlChars.Tab
            Case eSeparatorPol.Przecinek
                mvarSeparator = ","
            ' No branch assigns mvarSeparator for TabulatorOrSrednik, so Separator keeps its
            ' initial ";" while CBaseTxtImportRow picks tab or semicolon line by line.
            Case eSeparatorPol.TabulatorOrSrednik

        End Select
    End Sub


    ''' <summary>
    ''' Fills the caller's lObjDokument from one imported document: header fields first, then one
    ''' CPozycjaDokumentu per imported position holding one CZapisKsiegowy per imported entry, in
    ''' import order. Period and register are new objects built from the source Ids alone. If
    ''' anything throws, the result is a failure naming the document number, and whatever was
    ''' already added to lObjDokument stays there.
    ''' </summary>
    Friend Function CreateDokumentKsiegowy(lObjDokument As CDokumentKsiegowy, lObjImportDokumentKs As CImportDokumentKs, lObjOkres As COkres) As CRet
        '**************************
        Dim lRet As New CRet
        '**************************

        Dim lObjPozycja As CPozycjaDokumentu
        Dim lObjZapis As CZapisKsiegowy

        Try
            'uzupełnienie nagłówka dokumentu
            lObjDokument.Okres = New COkres(lObjOkres.Id)
            lObjDokument.RejestrDokumentow = New CRejestrDokumentow(lObjImportDokumentKs.RejestrDokumentow.Id)
            lObjDokument.NrDokumentu = lObjImportDokumentKs.NrDokumentu
            lObjDokument.DataDokumentu = lObjImportDokumentKs.DataDokumentu
            lObjDokument.DataZdarzenia = lObjImportDokumentKs.DataZdarzenia
            lObjDokument.TerminPlatnosci = lObjImportDokumentKs.TerminPlatnosci
            lObjDokument.Tresc = lObjImportDokumentKs.Tresc

            'pozycje
            For Each lObjPozycjaImport As CImportPozycjaDokumentuKs In lObjImportDokumentKs.Pozycje
                lObjPozycja = Nothing
                lObjPozycja = New CPozycjaDokumentu(lObjDokument)
                lObjPozycja.Opis = lObjPozycjaImport.Opis

                'zapisy
                For Each lObjZapisImport As CImportZapisDokumentuKs In lObjPozycjaImport.Zapisy
                    lObjZapis = Nothing
                    lObjZapis = New CZapisKsiegowy(lObjPozycja)
                    lObjZapis.Konto = New CKonto("", lObjZapisImport.Konto.NrKontaValue)
                    lObjZapis.KwotaWn = lObjZapisImport.KwotaWn
                    lObjZapis.KwotaMa = lObjZapisImport.KwotaMa
                    lObjPozycja.Zapisy.Add(lObjZapis)
                Next
                lObjDokument.Pozycje.Add(lObjPozycja)

            Next
        Catch ex As Exception
            lRet = New CRet(False, "Błąd przy tworzeniu dokumentu: " & lObjImportDokumentKs.NrDokumentu)
        End Try

        Return lRet
    End Function

    ''' <summary>
    ''' Items are added in the order simple, advanced, Galderel. The SelectedIndex values below
    ''' depend on that order.
    ''' </summary>
    Friend Sub FillCboFileType(lObjCbo As ComboBox, Optional lSelected As eFileType = eFileType.AlreTraSimple)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(eFileType.AlreTraSimple, "AlreTra - prosty"))
        lObjCbo.Items.Add(New CListItem(eFileType.AlreTraKsiegi01, "AlreTra - zaawansowany"))
        lObjCbo.Items.Add(New CListItem(eFileType.AlreTraGalderel, "AlreTra - Galderel"))
        Select Case lSelected
            Case eFileType.AlreTraSimple
                lObjCbo.SelectedIndex = 0
            Case eFileType.AlreTraKsiegi01
                lObjCbo.SelectedIndex = 1
            Case eFileType.AlreTraGalderel
                lObjCbo.SelectedIndex = 2
        End Select

    End Sub

    ''' <summary>
    ''' Only Galderel rows change: all double quotes are removed, then outer spaces are trimmed.
    ''' For example, ` "12";"X" ` becomes `12;X`. Other types pass through unchanged.
    ''' </summary>
    Protected Function PrepareRow(lStrRow As String, lFileType As eFileType) As String
        '***************************
        Dim lStrOut As String = ""
        '***************************
        Select Case lFileType
            Case eFileType.AlreTraGalderel
                lStrOut = Trim(lStrRow.Replace("""", ""))
            Case Else
                lStrOut = lStrRow
        End Select

        Return lStrOut
    End Function

    ''' <summary>
    ''' Reads the file in a single Read call and treats a short read as failure. An empty file gives
    ''' a zero-length array, reads zero bytes, decodes to "" and ends with "Brak pozycji w pliku.";
    ''' a decoding error ends the same way because GetFileText returns "". On success the result is
    ''' whatever CreateRowsCollection returns, and any exception, such as a missing file, becomes a
    ''' failure carrying its message.
    ''' </summary>
    Friend Function LoadFile(lStrFileNameAndPath As String) As CRet
        '***************************************
        Dim lRet As New CRet(False)
        '***************************************
        Dim lFileStream As FileStream = Nothing
        Dim lByteArray() As Byte
        Dim lIntReadLen As Integer = 0
        Dim lIntFileLen As Integer = 0

        Try
            lFileStream = IO.File.OpenRead(lStrFileNameAndPath)
            ReDim lByteArray(lFileStream.Length - 1)
            ' Length is a Long narrowed to Integer here, so a file longer than Integer.MaxValue
            ' bytes throws and ends in the Catch.
            lIntFileLen = lFileStream.Length
            lIntReadLen = lFileStream.Read(lByteArray, 0, lIntFileLen)
            lFileStream.Close()
            If lIntReadLen = lIntFileLen Then
                mvarFileText = GetFileText(lByteArray)
                If Len(mvarFileText) > 0 Then
                    mvarFileRows = GetFileRows(mvarFileText)
                    lRet = CreateRowsCollection(mvarFileRows)
                Else
                    lRet = New CRet(False, "Brak pozycji w pliku.")
                End If


            Else
                lRet = New CRet(False, "Nie można przeczytać zawartości pliku.")
            End If


        Catch ex As Exception
            ' Closing here as well covers an exception thrown after OpenRead but before the Close
            ' above.
            If lFileStream IsNot Nothing Then lFileStream.Close()
            lRet = New CRet(False, ex.Message)
        End Try

        Return lRet
    End Function

    ''' <summary>
    ''' Only the CRLF pair breaks lines: a text using bare LF stays one element, and a text ending
    ''' in CRLF yields a last empty string because Split keeps empty elements.
    ''' </summary>
    Protected Overridable Function GetFileRows(lStrFileText As String) As String()
        '*****************************
        Dim lArrOut() As String
        '*****************************

        Try
            lArrOut = Split(lStrFileText, vbCrLf)
        Catch ex As Exception
            lArrOut = Nothing
        End Try

        Return lArrOut
    End Function

    ''' <summary>
    ''' On error the empty string returned makes LoadFile report that the file has no rows.
    ''' </summary>
    Protected Overridable Function GetFileText(lByteArray() As Byte) As String
        '************************
        Dim lStrOut As String
        '************************

        Try
            lStrOut = System.Text.Encoding.GetEncoding(1250).GetString(lByteArray)
        Catch ex As Exception
            lStrOut = ""
        End Try

        Return lStrOut
    End Function

    ''' <summary>
    ''' Returns the live collection; CreateRowsCollection replaces mvarRows, and
    ''' CreateDokumentyKsImport replaces mvarDokumenty, so a reference taken earlier keeps the old
    ''' contents.
    ''' </summary>
    Friend ReadOnly Property Rows As Collection
        Get
            Return mvarRows
        End Get
    End Property

    Friend ReadOnly Property FileType As eFileType
        Get
            Return mvarFileType
        End Get
    End Property

    Friend ReadOnly Property Separator As String
        Get
            Return mvarSeparator
        End Get
    End Property

    Friend ReadOnly Property Dokumenty As Collection
        Get
            Return mvarDokumenty
        End Get
    End Property

    ''' <summary>
    ''' Subclasses pass this mode to each CBaseTxtImportRow they create.
    ''' </summary>
    Protected ReadOnly Property SeparatrPol As eSeparatorPol
        Get
            Return mvarSeparatrPol
        End Get
    End Property

End Class
