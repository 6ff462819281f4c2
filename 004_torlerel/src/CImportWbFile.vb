' Imports a bank statement file and turns its lines into a bookkeeping document. LoadFile reads
' the whole file, decodes it with the code page from GetCodePage and splits it on mvarLineEndChar.
' It then hands the lines to the subclass's CreateZapisy, which sets mvarData from the header line
' and fills mvarFileRows with CImportWbFileRow objects that pass IsValidFileRow.
' CreateDokumentKsiegowy reads FileRows and Data afterwards, so LoadFile must succeed first. For
' each row it adds one document item with two balancing entries: the bank account and a settlement
' or cost account, each found by database lookups.
Option Explicit On

Imports System.IO
Imports System.Text


''' <summary>
''' Base class for statement parsers. Each subclass supplies CreateZapisy for its line layout and
''' IsValidFileRow for its acceptance rule, while loading and posting stay here.
''' </summary>
Public MustInherit Class CImportWbFile

    Private mvarImportParams As CImportWb
    ''' <summary>
    ''' Parsed rows ready for posting. Subclasses replace this collection at the start of
    ''' CreateZapisy, so loading a file again does not append to earlier rows.
    ''' </summary>
    Protected mvarFileRows As New Collection
    ''' <summary>
    ''' Raw lines of the last loaded file, exactly as GetFileRows split them.
    ''' </summary>
    Private mvarFileRowsText() As String
    ''' <summary>
    ''' Statement date, taken from the header line by CreateZapisy. It becomes the document, event
    ''' and due date and the source of the document number.
    ''' </summary>
    Protected mvarData As Date
    Private mvarInfoList As New Collection
    ''' <summary>
    ''' Line break used by GetFileRows. A subclass may change it for files with other line endings.
    ''' </summary>
    Protected mvarLineEndChar As String = vbCrLf
    Protected mvarSeparator As String = ","

#Region " Funkcje"

    Public Sub New(ByVal lObjImportWb As CImportWb)
        mvarImportParams = lObjImportWb
    End Sub
#End Region

#Region " Funkcje wirtualne"


    ''' <summary>
    ''' The base always answers False, so rows go to the cost account only when a subclass overrides
    ''' this.
    ''' </summary>
    Protected Overridable Function IsProwizja(ByVal lObjWbFileRow As CImportWbFileRow) As Boolean
        Return False
    End Function

    Protected Overridable Function OpisFormatu(ByVal lObjWbFileRow As CImportWbFileRow) As Boolean

    End Function

#End Region


#Region " Funkcje zwracające wartości"

    ''' <summary>
    ''' LoadFile passes this result to GetFileText. Subclasses override it for files in another
    ''' encoding.
    ''' </summary>
    Protected Overridable Function GetCodePage() As eCodePage
        Return eCodePage.WIN_1250
    End Function

    Protected Overridable Function IsValidFile() As CRet
        Return New CRet
    End Function

    ''' <summary>
    ''' The enum value is a Windows code page number that Encoding.GetEncoding accepts directly. Any
    ''' decoding error gives an empty string, which LoadFile reports as a file with no rows.
    ''' </summary>
    Protected Overridable Function GetFileText(ByVal lByteArray() As Byte, Optional ByVal lCodePage As eCodePage = eCodePage.WIN_1250) As String
        Dim lStrResult As String
        Try
            lStrResult = Encoding.GetEncoding(lCodePage).GetString(lByteArray)
        Catch ex As Exception
            lStrResult = ""
        End Try

        Return lStrResult
    End Function

    ''' <summary>
    ''' Split keeps empty pieces. Text ending in a line break therefore gives a last element that is
    ''' empty, and the parsers must cope with it.
    ''' </summary>
    Protected Overridable Function GetFileRows(ByVal lStrFileText As String) As String()
        Dim lArrRows() As String
        Try
            lArrRows = Split(lStrFileText, mvarLineEndChar)
        Catch ex As Exception
            lArrRows = Nothing
        End Try

        Return lArrRows
    End Function

#End Region

#Region " Funkcje odczytu pliku przelewów"


    Friend Function LoadFile() As CRet
        Dim lObjResult As New CRet(False)
        Dim lObjFS As FileStream = Nothing
        Dim lArrByte() As Byte
        Dim lLngReaded As Integer
        Dim lLngLoad As Integer
        Dim lStrFileText As String

        Try
            lLngReaded = 0
            lLngLoad = 0
            lStrFileText = ""


            ' The whole file is read into memory at once. The stream is closed in both the normal
            ' and the error path.
            lObjFS = File.OpenRead(mvarImportParams.File)
            ' ReDim takes the upper bound, hence Length - 1. For an empty file this gives a
            ' zero-length array, Read returns 0, and the empty text leads to "Brak pozycji w
            ' pliku."
            ReDim lArrByte(lObjFS.Length - 1)

            lLngLoad = lObjFS.Length
            ' A single Read call is made. If it returns fewer bytes than the length, the load is
            ' reported as unreadable rather than retried.
            lLngReaded = lObjFS.Read(lArrByte, 0, lLngLoad)
            lObjFS.Close()

            If lLngReaded = lLngLoad Then
                lStrFileText = Me.GetFileText(lArrByte, Me.GetCodePage)

                If Len(lStrFileText) > 0 Then
                    mvarFileRowsText = GetFileRows(lStrFileText)
                    ' The parser's CRet becomes the result of the load, so header errors thrown
                    ' inside CreateZapisy reach the caller as a failed CRet with their message.
                    lObjResult = CreateZapisy(mvarFileRowsText)
                Else
                    lObjResult = New CRet(False, "Brak pozycji w pliku.")
                End If
            Else
                lObjResult = New CRet(False, "Nie można przeczytać zawartości pliku.")
            End If
        Catch ex As Exception
            If lObjFS IsNot Nothing Then lObjFS.Close()
            lObjResult = New CRet(False, ex.Message)
        End Try

        Return lObjResult
    End Function

    Protected MustOverride Function CreateZapisy(ByVal lFileRows() As String) As CRet

    Protected MustOverride Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet

    ''' <summary>
    ''' Fills the given document header, then adds one item per valid row. A row whose accounts
    ''' cannot be found still gets an item, with an empty CKonto (Id 0) on that side. An exception
    ''' stops the loop and returns a failed CRet, but items added before it stay in the document.
    ''' </summary>
    Friend Function CreateDokumentKsiegowy(ByVal lObjDokumentKsiegowy As CDokumentKsiegowy) As CRet

        Dim lObjRet As New CRet
        Dim lObjFileRow As CImportWbFileRow
        Dim lObjKontoBank As CKonto
        Dim lObjKontoRozr As CKonto
        Dim lObjKontoRozr2 As CKonto
        Dim lObjPozycja As CPozycjaDokumentu
        Dim lObjZapis As CZapisKsiegowy

        Try
            lObjDokumentKsiegowy.DataDokumentu = Me.Data
            lObjDokumentKsiegowy.DataZdarzenia = Me.Data
            lObjDokumentKsiegowy.DataWprowadzenia = ObjApp.CurrentUser.Config.DataSystemowa
            ' Takes characters 1-4, 5-6 and 7-8 of the "yyyyMMdd" text, so the number reads "WB
            ' yyyy/MM/dd" for the statement date.
            lObjDokumentKsiegowy.NrDokumentu = "WB " & Mid(Format(Me.Data, "yyyyMMdd"), 1, 4) & "/" & Mid(Format(Me.Data, "yyyyMMdd"), 5, 2) & "/" & Mid(Format(Me.Data, "yyyyMMdd"), 7, 2)
            lObjDokumentKsiegowy.Okres = New COkres(Me.ImportParams.Okres.Id)

            lObjDokumentKsiegowy.RejestrDokumentow = New CRejestrDokumentow(Me.ImportParams.Rejestr.Id)
            lObjDokumentKsiegowy.TerminPlatnosci = Me.Data
            lObjDokumentKsiegowy.Tresc = "Wyciąg bankowy"

            For Each lObjFileRow In Me.FileRows

                ' Rows are validated again here, so rows added to FileRows by other means are
                ' still filtered.
                If Me.IsValidFileRow(lObjFileRow).BResult Then


                    ' The bank account is looked up by the row identifier first, and by the
                    ' statement's main account number when the identifier is blank or matches
                    ' nothing.
                    If lObjFileRow.Identyfikator <> "" Then
                        lObjKontoBank = GetKontoBank(lObjFileRow.Identyfikator)
                        If lObjKontoBank.Id = 0 Then
                            lObjKontoBank = GetKontoBankByNrRachunkuGlownego(lObjFileRow.NrRachunkuGlownego)
                        End If
                    Else
                        lObjKontoBank = GetKontoBankByNrRachunkuGlownego(lObjFileRow.NrRachunkuGlownego)
                    End If

                    If IsProwizja(lObjFileRow) Then
                        lObjKontoRozr = Nothing
                        lObjKontoRozr = GetKontoProwByNrRachunkuGlownego(lObjFileRow.NrRachunkuGlownego)
                    Else
                        lObjKontoRozr = Nothing
                        ' For a non-commission row the identifier is first matched against the
                        ' per-entity bank numbers of dictionary items.
                        lObjKontoRozr = GetKontoRozr(lObjFileRow.Identyfikator)
                        If lObjKontoRozr.Id = 0 Then

                            ' Only for these six file formats does a failed identifier lookup fall
                            ' back to the payer's account number. Other formats keep the empty
                            ' account.
                            If Me.ImportParams.FormatPliku = CRachunekBankowy.eFormatPlikuWb.PKOBPPELNY Then
                                lObjKontoRozr = Nothing
                                lObjKontoRozr = GetKontoRozrByNrRachWplacajacego(lObjFileRow.NrRachunkuWplacajacego)

                            ElseIf Me.ImportParams.FormatPliku = CRachunekBankowy.eFormatPlikuWb.ING_BS_Zwykly Then
                                lObjKontoRozr = Nothing
                                lObjKontoRozr = GetKontoRozrByNrRachWplacajacego(lObjFileRow.NrRachunkuWplacajacego)

                            ElseIf Me.ImportParams.FormatPliku = CRachunekBankowy.eFormatPlikuWb.BankPocztowyPelny Then
                                lObjKontoRozr = Nothing
                                lObjKontoRozr = GetKontoRozrByNrRachWplacajacego(lObjFileRow.NrRachunkuWplacajacego)

                            ElseIf Me.ImportParams.FormatPliku = CRachunekBankowy.eFormatPlikuWb.BS_SZTUM_ELX_ZB Then
                                lObjKontoRozr = Nothing
                                lObjKontoRozr = GetKontoRozrByNrRachWplacajacego(lObjFileRow.NrRachunkuWplacajacego)

                            ElseIf Me.ImportParams.FormatPliku = CRachunekBankowy.eFormatPlikuWb.BS_Wisznice Then
                                lObjKontoRozr = Nothing
                                lObjKontoRozr = GetKontoRozrByNrRachWplacajacego(lObjFileRow.NrRachunkuWplacajacego)

                            ElseIf Me.ImportParams.FormatPliku = CRachunekBankowy.eFormatPlikuWb.BS_Olecko Then
                                lObjKontoRozr = Nothing
                                lObjKontoRozr = GetKontoRozrByNrRachWplacajacego(lObjFileRow.NrRachunkuWplacajacego)
                            End If

                        End If

                    End If


                    ' Last fallback: an account number written on the row is used only if that
                    ' account exists (Id > 0) and is analytical. Otherwise the empty account
                    ' remains.
                    If lObjKontoRozr.Id = 0 And Trim(lObjFileRow.NrKontaNieIdent) <> "" Then
                        lObjKontoRozr2 = New CKonto(lObjFileRow.NrKontaNieIdent, "")
                        If lObjKontoRozr2.Id > 0 And lObjKontoRozr2.Analityczne Then
                            lObjKontoRozr = New CKonto(lObjFileRow.NrKontaNieIdent, "")
                        End If

                    End If

                    lObjPozycja = Nothing
                    lObjPozycja = New CPozycjaDokumentu(lObjDokumentKsiegowy)
                    lObjPozycja.Opis = Trim(lObjFileRow.Opis)
                    lObjZapis = Nothing
                    lObjZapis = New CZapisKsiegowy(lObjPozycja)
                    lObjZapis.Konto = lObjKontoBank
                    ' A deposit debits (Wn) the bank account. Any other operation credits it (Ma).
                    If lObjFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata Then

                        lObjZapis.KwotaWn = lObjFileRow.Kwota
                    Else
                        lObjZapis.KwotaMa = lObjFileRow.Kwota

                    End If

                    lObjPozycja.Zapisy.Add(lObjZapis)

                    lObjZapis = Nothing
                    lObjZapis = New CZapisKsiegowy(lObjPozycja)
                    lObjZapis.Konto = lObjKontoRozr
                    ' The settlement entry mirrors the bank entry with the same amount. A deposit
                    ' of 100 gives bank Wn 100 and settlement Ma 100, so each item balances.
                    If lObjFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata Then
                        lObjZapis.KwotaMa = lObjFileRow.Kwota
                    Else
                        lObjZapis.KwotaWn = lObjFileRow.Kwota

                    End If

                    lObjPozycja.Zapisy.Add(lObjZapis)


                    lObjDokumentKsiegowy.Pozycje.Add(lObjPozycja)


                End If

            Next

        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        End Try

        Return lObjRet

    End Function

    ''' <summary>
    ''' Maps an identifier to a settlement account and dictionary item through the bank numbers
    ''' stored per item, for the ledger register type only. Blank input, no row or an Id of 0 all
    ''' return a new empty CKonto. Callers test Id = 0 for not found and never receive Nothing.
    ''' </summary>
    Private Function GetKontoRozr(ByVal lStrVirtNrRachBankowego As String) As CKonto
        Dim lObjKonto As CKonto = Nothing
        Dim lBlOK As Boolean = False

        If Trim(lStrVirtNrRachBankowego) = "" Then Return New CKonto

        ' Single quotes are doubled so the number can sit inside the SQL string literal. When
        ' several rows match, only the first is used.
        Dim lObjDataTable As DataTable = ObjApp.Db.GetDataTableBySql("SELECT IdKonta, IdPozycjiSlownika FROM tbRachunkiBankowePozycjiSlownika " _
                                                                     & " WHERE TypEwidencji = " & CStr(CEwidencja.eTypEwidencji.Ksiegi) _
                                                                     & " AND NrRachunku = '" & Replace(Trim(lStrVirtNrRachBankowego), "'", "''") & "' ")

        If lObjDataTable.Rows.Count > 0 Then

            Dim lObjRow As DataRow = lObjDataTable.Rows(0)
            lObjKonto = New CKonto(CInt(lObjRow.Item("IdKonta")), CInt(lObjRow.Item("IdPozycjiSlownika")))
            If lObjKonto.Id > 0 Then
                lBlOK = True
            End If
        End If

        If Not lBlOK Then lObjKonto = New CKonto

        Return lObjKonto

    End Function

    ''' <summary>
    ''' Searches only accounts marked as settlement accounts whose dictionary items carry the
    ''' payer's bank number. Sorting by NrKontaValue makes the first row, the one used, the lowest
    ''' account value. Unlike GetKontoRozr, the input is not trimmed before the blank check.
    ''' </summary>
    Private Function GetKontoRozrByNrRachWplacajacego(ByVal lStrNrRachWplacajacego As String) As CKonto
        Dim lObjKonto As CKonto = Nothing
        Dim lBlOK As Boolean = False

        If lStrNrRachWplacajacego = "" Then Return New CKonto

        Dim lObjDataTable As DataTable = ObjApp.Db.GetDataTableBySql("SELECT tbKonta.Id AS IdKonta, tbPozycjeSlownikow.Id AS IdPozycjiSlownika " & _
" FROM  tbKonta INNER JOIN tbPozycjeSlownikow ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika " & _
" WHERE (tbKonta.Rozrachunkowe = 1) AND (tbPozycjeSlownikow.NrKontaBankowego = '" & Replace(lStrNrRachWplacajacego, "'", "''") & "') " & _
" ORDER BY tbKonta.NrKontaValue ")

        If lObjDataTable.Rows.Count > 0 Then

            Dim lObjRow As DataRow = lObjDataTable.Rows(0)
            lObjKonto = New CKonto(CInt(lObjRow.Item("IdKonta")), CInt(lObjRow.Item("IdPozycjiSlownika")))
            If lObjKonto.Id > 0 Then
                lBlOK = True
            End If
        End If

        If Not lBlOK Then lObjKonto = New CKonto

        Return lObjKonto

    End Function

    ''' <summary>
    ''' The identifier's first two characters are skipped. Characters 3-22 of a 26-character
    ''' identifier are compared with the whole stored account number. For one format only characters
    ''' 3-20 are compared with the first 18 characters of the stored number.
    ''' </summary>
    Private Function GetKontoBank(ByVal lStrVirtNrRachBankowego As String) As CKonto
        Dim lObjKonto As CKonto = Nothing
        Dim lBlOK As Boolean = False


        Dim lObjDT As DataTable
        If ImportParams.FormatPliku = CRachunekBankowy.eFormatPlikuWb.BankPocztowyZb Then

            lObjDT = ObjApp.Db.GetDataTableBySql("SELECT tbRachunkiBankowe.NrKontaBank FROM tbRachunkiBankowe " _
                                                                         & " WHERE LEFT(NrRachunku,18) = '" & Replace(Mid(lStrVirtNrRachBankowego, 3, 18), "'", "''") & "'" _
                                                                         & " AND FormatPlikuWb = " & CStr(ImportParams.FormatPliku))

        Else


            lObjDT = ObjApp.Db.GetDataTableBySql("SELECT tbRachunkiBankowe.NrKontaBank FROM tbRachunkiBankowe " _
                                                                         & " WHERE NrRachunku = '" & Replace(Mid(lStrVirtNrRachBankowego, 3, 20), "'", "''") & "'" _
                                                                         & " AND FormatPlikuWb = " & CStr(ImportParams.FormatPliku))
        End If

        If lObjDT.Rows.Count > 0 Then

            Dim lObjRow As DataRow = lObjDT.Rows(0)
            ' The stored column holds an account number, and CKonto is built from it. The account
            ' is accepted only if it exists and is of the ordinary type.
            lObjKonto = New CKonto(lObjRow.Item("NrKontaBank"), "")
            If lObjKonto.Id > 0 Then
                If lObjKonto.TypKonta = CKonto.eTypKonta.Zwykle Then
                    lBlOK = True
                End If
            End If
        End If

        If Not lBlOK Then lObjKonto = New CKonto

        Return lObjKonto

    End Function

    ''' <summary>
    ''' Same acceptance rule as GetKontoBank, but it matches the statement's main account number
    ''' against NrRachunkuGl, for every format.
    ''' </summary>
    Private Function GetKontoBankByNrRachunkuGlownego(ByVal lStrNrRachunkuGlownego As String) As CKonto
        Dim lObjKonto As CKonto = Nothing
        Dim lBlOK As Boolean = False


        Dim lObjDT As DataTable
        lObjDT = ObjApp.Db.GetDataTableBySql("SELECT tbRachunkiBankowe.NrKontaBank FROM tbRachunkiBankowe " _
                                                               & " WHERE NrRachunkuGl = '" & Replace(lStrNrRachunkuGlownego, "'", "''") & "'")

        If lObjDT.Rows.Count > 0 Then

            Dim lObjRow As DataRow = lObjDT.Rows(0)
            lObjKonto = New CKonto(lObjRow.Item("NrKontaBank"), "")
            If lObjKonto.Id > 0 Then
                If lObjKonto.TypKonta = CKonto.eTypKonta.Zwykle Then
                    lBlOK = True
                End If
            End If
        End If

        If Not lBlOK Then lObjKonto = New CKonto

        Return lObjKonto

    End Function

    ''' <summary>
    ''' Returns the cost account configured for the bank account with this main number. It is used
    ''' for commission rows instead of a settlement account.
    ''' </summary>
    Private Function GetKontoProwByNrRachunkuGlownego(ByVal lStrNrRachunkuGlownego As String) As CKonto
        Dim lObjKonto As CKonto = Nothing
        Dim lBlOK As Boolean = False


        Dim lObjDT As DataTable
        lObjDT = ObjApp.Db.GetDataTableBySql("SELECT tbRachunkiBankowe.NrKontaKoszty FROM tbRachunkiBankowe " _
                                                               & " WHERE NrRachunkuGl = '" & Replace(lStrNrRachunkuGlownego, "'", "''") & "'")

        If lObjDT.Rows.Count > 0 Then

            Dim lObjRow As DataRow = lObjDT.Rows(0)
            lObjKonto = New CKonto(lObjRow.Item("NrKontaKoszty"), "")
            If lObjKonto.Id > 0 Then
                If lObjKonto.TypKonta = CKonto.eTypKonta.Zwykle Then
                    lBlOK = True
                End If
            End If
        End If

        If Not lBlOK Then lObjKonto = New CKonto

        Return lObjKonto

    End Function

    ''' <summary>
    ''' Values are the Windows code page numbers for Windows-1250, ISO-8859-2 and UTF-8.
    ''' </summary>
    Enum eCodePage
        WIN_1250 = 1250
        ISO_8859_2 = 28592
        UTF_8 = 65001
    End Enum


#End Region

#Region " Properties"

    Friend ReadOnly Property FileRows() As Collection
        Get
            Return mvarFileRows
        End Get
    End Property

    Friend ReadOnly Property Data() As Date
        Get
            Return mvarData
        End Get
    End Property

    Friend ReadOnly Property ImportParams() As CImportWb
        Get
            Return mvarImportParams


        End Get
    End Property


    Friend Property InfoList() As Collection
        Get
            Return mvarInfoList
        End Get
        Set(value As Collection)
            mvarInfoList = value
        End Set
    End Property
#End Region

End Class

''' <summary>
''' One statement entry after parsing. The string fields default to empty so the lookups compare
''' against "" rather than Nothing.
''' </summary>
Public Class CImportWbFileRow
    Public DataDokumentu As Date
    Public Wplacajacy As String = ""
    Public Identyfikator As String = ""
    Public Kwota As Decimal = 0
    Public Opis As String = ""
    Public NrRachunkuGlownego As String = ""
    Public NrRachunkuWplacajacego As String = ""
    ''' <summary>
    ''' Neither parser here sets this field, so their rows keep Wplata and post as deposits.
    ''' </summary>
    Public TypOperacji As eTypOperacji = eTypOperacji.Wplata


    ''' <summary>
    ''' Account number that CreateDokumentKsiegowy tries when no settlement account was found.
    ''' </summary>
    Public NrKontaNieIdent As String = ""


    Enum eTypOperacji
        Wplata = 1
        Wyplata = 2
    End Enum

End Class

''' <summary>
''' Parser for statements whose lines are wrapped in one leading and one trailing character, use "|"
''' between cells and carry a header line with the account and date.
''' </summary>
Public Class CImportWbFileMillenium01 : Inherits CImportWbFile


    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
    End Sub


    Protected Overrides Function CreateZapisy(ByVal lFileRows() As String) As CRet
        Dim lObjResult As New CRet
        Dim lStrRow As String = ""
        Dim lArrCells() As String
        Dim lObjWbFileRow As CImportWbFileRow
        Dim lObjRet As CRet
        Dim lIntRow As Integer
        Dim lStrIdentyfikator As String = ""
        Dim lStrNrRachunkuGlownego As String = ""
        Dim lStrTyp As String = ""


        Try

            mvarFileRows = New Collection

            ' Index 0 is treated as the header, which holds because Split returns a zero-based
            ' array.
            For lIntRow = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)

                lStrRow = lFileRows(lIntRow)
                ' The first row shorter than 2 characters once trimmed, such as the empty piece
                ' after a trailing line break, ends the whole loop. No rows after it are read.
                If Len(Trim(lStrRow)) < 2 Then Exit For

                ' Drops the first and last characters of the trimmed line. For example, a
                ' seven-character wrapped line keeps characters 2 to 6, and any remaining double
                ' quotes are then removed before splitting.
                lStrRow = Mid(Trim(lStrRow), 2, Len(Trim(lStrRow)) - 2)
                lStrRow = lStrRow.Replace(Chr(34), "")
                lArrCells = Split(lStrRow, "|")

                If lIntRow = 0 Then
                    If lArrCells.GetLength(0) >= 5 Then
                        ' Right keeps the last 26 characters, or the whole string if it is
                        ' shorter.
                        lStrNrRachunkuGlownego = Right(Trim(lArrCells(0)), 26)
                        Try
                            ' Reads year from characters 1-4, month from 6-7 and day from 9-10,
                            ' ignoring the separators at positions 5 and 8. A header of fewer than
                            ' five cells or an unparsable date aborts the whole load.
                            mvarData = CDate(Mid(lArrCells(4), 1, 4) & "-" & Mid(lArrCells(4), 6, 2) & "-" & Mid(lArrCells(4), 9, 2))
                        Catch ex As Exception
                            Throw New Exception("Błędna data wyciągu!")
                        End Try
                    Else
                        Throw New Exception("Błędny pierwszy wiersz wyciągu!")
                    End If
                Else
                    If lIntRow = lFileRows.GetUpperBound(0) Then
                        ' ostatni wers - nie dodajemy pozycji
                    Else

                        ' Lines with any other cell count, or with a non-numeric amount cell, are
                        ' skipped without an error.
                        If lArrCells.GetLength(0) = 12 AndAlso IsNumeric(lArrCells(5)) Then

                            lObjWbFileRow = New CImportWbFileRow
                            lObjWbFileRow.NrRachunkuGlownego = lStrNrRachunkuGlownego
                            lObjWbFileRow.NrRachunkuWplacajacego = Right(Trim(lArrCells(8)), 26)
                            lObjWbFileRow.DataDokumentu = mvarData

                            lObjWbFileRow.Identyfikator = Right(Trim(lArrCells(11)), 26)
                            ' The value from PVToDecimal is divided by 100 here, unlike the other
                            ' parser, which uses it as is.
                            lObjWbFileRow.Kwota = PVToDecimal(lArrCells(5), 2) / 100
                            ' The description joins cell 10 and cell 9 with ";" and is cut to 150
                            ' characters.
                            lObjWbFileRow.Opis = Left(Trim(lArrCells(10)) & ";" & Trim(lArrCells(9)), 150)
                            lObjWbFileRow.Wplacajacy = Trim(lArrCells(9))

                            lObjRet = Me.IsValidFileRow(lObjWbFileRow)

                            If lObjRet.BResult Then mvarFileRows.Add(lObjWbFileRow)
                        End If

                    End If

                End If
            Next


        Catch ex As Exception

            lObjResult = New CRet(False, ex.Message)
        End Try

        Return lObjResult

    End Function

    ''' <summary>
    ''' Accepts only positive amounts and identifiers of exactly 26 characters. Because of
    ''' Right(..., 26) in the parser, shorter identifiers fail here.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim lBlnResult As Boolean = True

        If lObjFileRow.Kwota <= 0 Then lBlnResult = False
        If Len(lObjFileRow.Identyfikator) <> 26 Then lBlnResult = False

        Return New CRet(lBlnResult)
    End Function

End Class

''' <summary>
''' Parser for "|"-separated statements of six cells per line, with the statement date in the
''' header's third cell and no wrapping characters.
''' </summary>
Public Class CImportWbFileWbk01 : Inherits CImportWbFile


    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
    End Sub


    Protected Overrides Function CreateZapisy(ByVal lFileRows() As String) As CRet
        Dim lObjResult As New CRet
        Dim lStrRow As String = ""
        Dim lArrCells() As String
        Dim lObjWbFileRow As CImportWbFileRow
        Dim lObjRet As CRet
        Dim lIntRow As Integer


        Try

            mvarFileRows = New Collection

            For lIntRow = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0)

                lStrRow = lFileRows(lIntRow)
                ' Lines are split as read, without trimming. A cell with surrounding spaces
                ' therefore still counts, but date cells must start at their first character.
                lArrCells = Split(lStrRow, "|")

                If lIntRow = 0 Then
                    If lArrCells.GetLength(0) = 6 Then
                        ' The date cell is read as day-month-year digits: Mid 5,4 is the year, 3,2
                        ' the month and 1,2 the day, rebuilt as year-month-day for CDate.
                        mvarData = CDate(Mid(lArrCells(2), 5, 4) & "-" & Mid(lArrCells(2), 3, 2) & "-" & Mid(lArrCells(2), 1, 2))
                    Else
                        Throw New Exception("Błędna data wyciągu!")
                    End If
                Else
                    ' The element at the upper bound is skipped whatever it holds. When the text
                    ' ends with a line break, that element is the empty piece after it.
                    If lIntRow = lFileRows.GetUpperBound(0) Then
                        ' ostatni wers - nie dodajemy pozycji
                    Else
                        If lArrCells.GetLength(0) = 6 Then

                            lObjWbFileRow = New CImportWbFileRow

                            ' The row date uses the same day-month-year layout as the header. An
                            ' unparsable date throws and ends the load, and rows collected so far
                            ' stay in mvarFileRows.
                            lObjWbFileRow.DataDokumentu = CDate(Mid(lArrCells(1), 5, 4) & "-" & Mid(lArrCells(1), 3, 2) & "-" & Mid(lArrCells(1), 1, 2))
                            lObjWbFileRow.Identyfikator = Trim(lArrCells(4))
                            lObjWbFileRow.Kwota = PVToDecimal(lArrCells(2), 2)
                            lObjWbFileRow.Opis = Trim(lArrCells(5))
                            lObjWbFileRow.Wplacajacy = Trim(lArrCells(3))

                            lObjRet = Me.IsValidFileRow(lObjWbFileRow)

                            If lObjRet.BResult Then mvarFileRows.Add(lObjWbFileRow)
                        End If
                    End If

                End If
            Next


        Catch ex As Exception

            lObjResult = New CRet(False, ex.Message)
        End Try

        Return lObjResult

    End Function

    ''' <summary>
    ''' Same rule as the other parser: a positive amount and a 26-character identifier. Here the
    ''' identifier is only trimmed, so a longer value is rejected rather than cut.
    ''' </summary>
    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim lBlnResult As Boolean = True

        If lObjFileRow.Kwota <= 0 Then lBlnResult = False
        If Len(lObjFileRow.Identyfikator) <> 26 Then lBlnResult = False

        Return New CRet(lBlnResult)

    End Function

End Class
