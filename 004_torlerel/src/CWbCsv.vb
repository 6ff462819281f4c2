''' <summary>
''' Imports a bank-statement CSV file according to a CFormatWbCsv layout and turns its rows into
''' balanced two-sided accounting entries. LoadFile refreshes the bank-account collection, parses
''' the file with LoadFileRows, keeps the header and footer records, and hands the rest to
''' FillCollPozycje. For each data row, FillCollPozycje runs ChkFieldsArray to confirm that every
''' configured column exists and parses, then runs FillPozycja to build a position. The positions
''' are kept in mvarPozycje until FillDokumentKsiegowy reads them. Column numbers in the format are
''' 1-based throughout, so every array access subtracts one.
''' </summary>
Public Class CWbCsv
    ''' <summary>
    ''' Rebuilt from scratch on every FillCollPozycje call and read only by FillDokumentKsiegowy, so
    ''' LoadFile must succeed before a document is filled.
    ''' </summary>
    Private mvarPozycje As New List(Of CImportWbFilePozycja)
    Private mvarFormatWbFileCsv As CFormatWbCsv
    ''' <summary>
    ''' First parsed record when the format declares a header; ChkFieldsArray and FillPozycja read
    ''' the main account number from it in WierszNaglowka mode, so LoadFile must set it before rows
    ''' are processed.
    ''' </summary>
    Private mvarHeaderRow() As String
    ''' <summary>
    ''' Last parsed record when the format declares a footer; FillCollPozycje leaves that record out
    ''' of the positions.
    ''' </summary>
    Private mvarFooterRow() As String

    ''' <summary>
    ''' One parsed statement row. Kwota ends up as an absolute value, and the direction of the money
    ''' is kept only in RodzajOperacji.
    ''' </summary>
    Public Class CImportWbFilePozycja
        Inherits CObject

        Friend NrWiersza As Integer = 0
        Friend RodzajOperacji As ERodzajOperacji = ERodzajOperacji.Wplata
        Friend Data As Date
        Friend Kwota As Decimal = 0
        Friend NrRachunkuGlownego As String = ""
        Friend NrRachunkuWirt As String = ""
        Friend NrRachunkuZrodlowego As String = ""
        Friend NrRachunkuDocelowego As String = ""
        Friend Tresc As String = ""
        Friend Kontrahent As String = ""
        ''' <summary>
        ''' Stays Brak unless the format reads a cost/revenue column and one of its codes matches.
        ''' </summary>
        Friend KosztPrzychod As EKosztPrzychod = EKosztPrzychod.Brak

        Public Enum EKosztPrzychod
            Brak = 0
            Koszt = 1
            Przychod = 2
        End Enum

        Public Enum ERodzajOperacji
            Wplata = 0
            Wyplata = 1
        End Enum

        Public Sub New()
            MyBase.New()
        End Sub
    End Class


    Public Sub New(lFormatWbFileCsv As CFormatWbCsv)
        mvarFormatWbFileCsv = lFormatWbFileCsv
    End Sub

    ''' <summary>
    ''' Turns parsed records into positions and stops at the first bad row, whose 1-based record
    ''' number (header included) prefixes the error text. The result of the last processed row is
    ''' returned, so rows that are skipped do not change it.
    ''' </summary>
    Private Function FillCollPozycje(lFileRecords As List(Of String())) As CRet
        Dim lRet As New CRet
        Dim lObjPozycja As CImportWbFilePozycja
        Dim lNrWiersza As Integer = 1

        ' Resetting the list means a failed load leaves only the positions read before the bad
        ' row.
        mvarPozycje = New List(Of CImportWbFilePozycja)
        For Each lFields As String() In lFileRecords
            ' The empty Then branch skips a row. Because And binds tighter than Or, a row is
            ' skipped when it is record 1 and a header is declared, or the last record and a
            ' footer is declared. For example, with 10 records and both options on, records 1 and
            ' 10 are skipped and 8 positions are built.
            If lNrWiersza = 1 And mvarFormatWbFileCsv.HeaderRow = CApp.YesNo.Yes Or lNrWiersza = lFileRecords.Count And mvarFormatWbFileCsv.FooterRow = CApp.YesNo.Yes Then
            Else
                ' Validation runs before FillPozycja so that FillPozycja can index configured
                ' columns without bounds checks.
                lRet = ChkFieldsArray(lFields)
                If lRet.BResult Then
                    lObjPozycja = New CImportWbFilePozycja
                    lRet = FillPozycja(lObjPozycja, lFields)
                    If lRet.BResult Then
                        mvarPozycje.Add(lObjPozycja)
                    Else
                        Return New CRet(False, "Wiersz: " & lNrWiersza & ". " & lRet.GetValue(0))
                    End If
                Else
                    Return New CRet(False, "Wiersz: " & lNrWiersza & ". " & lRet.GetValue(0))
                End If
            End If
            lNrWiersza += 1
        Next
        Return lRet
    End Function

    ''' <summary>
    ''' Fills one position from a validated field array. Exceptions, including those from
    ''' conversions and lookups, become a failed CRet prefixed "CreatePozycja:". Steps depend on
    ''' each other: the operation kind must be known before the main and counterparty columns are
    ''' picked, and the amount's sign must be read before it is made absolute.
    ''' </summary>
    Private Function FillPozycja(ByRef lObjPozycja As CImportWbFilePozycja, lFielsdArray() As String) As CRet
        Dim lRet As New CRet
        Dim lStrPom As String
        Dim lStrNrRachunkuGlownego As String

        Try
            ' The result is not checked, because ChkFieldsArray has already run the same parse on
            ' this field.
            Call PrepareFieldData(lFielsdArray(mvarFormatWbFileCsv.NrPolaDataOperacji - 1), lObjPozycja.Data)

            If mvarFormatWbFileCsv.KwotaWGroszach = CApp.YesNo.Yes Then
                ' An amount given in minor units is divided by 100, for example "12345" becomes
                ' 123.45.
                lObjPozycja.Kwota = CDec(lFielsdArray(mvarFormatWbFileCsv.NrPolaKwotaOperacji - 1)) / 100
            Else
                ' The file's decimal separator is swapped for the current culture's before CDec.
                ' For example, with SepDec "." and a culture using ",", "12.34" becomes "12,34"
                ' and then 12.34.
                lObjPozycja.Kwota = CDec(lFielsdArray(mvarFormatWbFileCsv.NrPolaKwotaOperacji - 1).Replace(mvarFormatWbFileCsv.SepDec, Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))
            End If

            Select Case mvarFormatWbFileCsv.TypRodzajuOperacji
                Case CFormatWbCsv.ETypRodzajuOperacji.Minus_Wplata_Plus_Wyplata, CFormatWbCsv.ETypRodzajuOperacji.Minus_Wyplata_Plus_Wplata
                    ' The Decimal overload of GetRodzajOperacji is chosen here, so the decision
                    ' comes from the sign; this has to happen before Math.Abs below.
                    lObjPozycja.RodzajOperacji = GetRodzajOperacji(lObjPozycja.Kwota)
                Case CFormatWbCsv.ETypRodzajuOperacji.KodWPolu
                    lObjPozycja.RodzajOperacji = GetRodzajOperacji(lFielsdArray(mvarFormatWbFileCsv.NrPolaKodRodzajuOperacji - 1))
                Case CFormatWbCsv.ETypRodzajuOperacji.PolozenieRachGl
                    ' Exceptions from the lookup propagate to this method's Catch and fail the
                    ' row.
                    lObjPozycja.RodzajOperacji = GetRodzajOperacjiPolozenieRachGl(lFielsdArray)
            End Select

            ' From here on Kwota is non-negative, and FillDokumentKsiegowy decides debit or credit
            ' only from RodzajOperacji.
            lObjPozycja.Kwota = Math.Abs(lObjPozycja.Kwota)

            If mvarFormatWbFileCsv.KosztyPrzychody = CFormatWbCsv.EKosztyPrzychody.Pole Then
                lObjPozycja.KosztPrzychod = GetTypKosztyPrzychody(lFielsdArray(mvarFormatWbFileCsv.NrPolaKosztyPrzychody - 1))
            End If

            Select Case mvarFormatWbFileCsv.RachunekGl
                Case CFormatWbCsv.ERachunekGl.Pole
                    lStrPom = ""
                    Select Case lObjPozycja.RodzajOperacji
                        Case CImportWbFilePozycja.ERodzajOperacji.Wplata
                            ' Pole mode uses a different column for payments and withdrawals,
                            ' chosen by the kind determined above.
                            lStrPom = lFielsdArray(mvarFormatWbFileCsv.NrPolaRachunekGlWplata - 1)
                        Case CImportWbFilePozycja.ERodzajOperacji.Wyplata
                            lStrPom = lFielsdArray(mvarFormatWbFileCsv.NrPolaRachunekGlWyplata - 1)
                    End Select
                    lStrPom = lStrPom.Replace(" ", "")
                    lStrPom = lStrPom.Replace("""", "")
                    ' Spaces and double quotes are stripped, then only the last 26 characters are
                    ' kept, so a longer value such as one with a two-letter prefix in front of 26
                    ' digits loses the prefix.
                    lObjPozycja.NrRachunkuGlownego = Right(lStrPom, 26)
                Case CFormatWbCsv.ERachunekGl.WierszNaglowka
                    ' If the header is missing or too short, the main number stays empty instead
                    ' of throwing; ChkFieldsArray already rejects that case earlier.
                    If Not IsNothing(mvarHeaderRow) AndAlso Not (mvarHeaderRow.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaRachunekGlNaglowek - 1) Then
                        lObjPozycja.NrRachunkuGlownego = Right(mvarHeaderRow(mvarFormatWbFileCsv.NrPolaRachunekGlNaglowek - 1).Replace(" ", ""), 26)
                    End If
                Case Else
                    ' Other modes leave the main number empty here; ZRachWirtualnego may fill it
                    ' later from the virtual account.
                    lObjPozycja.NrRachunkuGlownego = ""
            End Select

            ' The bank's main account is the destination of a payment and the source of a
            ' withdrawal, and the counterparty column fills the other side. This copies the main
            ' number as it stands now, before the virtual-account step below.
            Select Case lObjPozycja.RodzajOperacji
                Case CImportWbFilePozycja.ERodzajOperacji.Wplata
                    If mvarFormatWbFileCsv.RachunekKontrah = CFormatWbCsv.ERachunekKontrah.Pole Then
                        lObjPozycja.NrRachunkuZrodlowego = Right(lFielsdArray(mvarFormatWbFileCsv.NrPolaRachunekKontrahWplata - 1).Replace(" ", ""), 26)
                    End If
                    lObjPozycja.NrRachunkuDocelowego = lObjPozycja.NrRachunkuGlownego
                Case CImportWbFilePozycja.ERodzajOperacji.Wyplata
                    If mvarFormatWbFileCsv.RachunekKontrah = CFormatWbCsv.ERachunekKontrah.Pole Then
                        lObjPozycja.NrRachunkuDocelowego = Right(lFielsdArray(mvarFormatWbFileCsv.NrPolaRachunekKontrahWyplata - 1).Replace(" ", ""), 26)
                    End If
                    lObjPozycja.NrRachunkuZrodlowego = lObjPozycja.NrRachunkuGlownego
            End Select

            Select Case lObjPozycja.RodzajOperacji
                Case CImportWbFilePozycja.ERodzajOperacji.Wplata
                    lObjPozycja.Kontrahent = lFielsdArray(mvarFormatWbFileCsv.NrPolaKontrahInfo01Wplata - 1)
                    If mvarFormatWbFileCsv.KontrahInfo02 = CApp.YesNo.Yes Then
                        lObjPozycja.Kontrahent &= " " & lFielsdArray(mvarFormatWbFileCsv.NrPolaKontrahInfo02Wplata - 1)
                    End If
                    If mvarFormatWbFileCsv.KontrahInfo03 = CApp.YesNo.Yes Then
                        lObjPozycja.Kontrahent &= " " & lFielsdArray(mvarFormatWbFileCsv.NrPolaKontrahInfo03Wplata - 1)
                    End If
                    If mvarFormatWbFileCsv.KontrahInfo04 = CApp.YesNo.Yes Then
                        lObjPozycja.Kontrahent &= " " & lFielsdArray(mvarFormatWbFileCsv.NrPolaKontrahInfo04Wplata - 1)
                    End If
                Case CImportWbFilePozycja.ERodzajOperacji.Wyplata
                    lObjPozycja.Kontrahent = lFielsdArray(mvarFormatWbFileCsv.NrPolaKontrahInfo01Wyplata - 1)
                    If mvarFormatWbFileCsv.KontrahInfo02 = CApp.YesNo.Yes Then
                        lObjPozycja.Kontrahent &= " " & lFielsdArray(mvarFormatWbFileCsv.NrPolaKontrahInfo02Wyplata - 1)
                    End If
                    If mvarFormatWbFileCsv.KontrahInfo03 = CApp.YesNo.Yes Then
                        lObjPozycja.Kontrahent &= " " & lFielsdArray(mvarFormatWbFileCsv.NrPolaKontrahInfo03Wyplata - 1)
                    End If
                    If mvarFormatWbFileCsv.KontrahInfo04 = CApp.YesNo.Yes Then
                        lObjPozycja.Kontrahent &= " " & lFielsdArray(mvarFormatWbFileCsv.NrPolaKontrahInfo04Wyplata - 1)
                    End If
            End Select
            ' Repeated replacing collapses any run of spaces to one: four spaces become two on the
            ' first pass and one on the second.
            Do While InStr(lObjPozycja.Kontrahent, "  ") > 0
                lObjPozycja.Kontrahent = lObjPozycja.Kontrahent.Replace("  ", " ")
            Loop
            ' The multi-line separator is removed only when it is set to something other than
            ' blanks.
            If Trim(mvarFormatWbFileCsv.SepMultiTextField) <> "" Then
                lObjPozycja.Kontrahent = lObjPozycja.Kontrahent.Replace(mvarFormatWbFileCsv.SepMultiTextField, "")
            End If

            ' Text parts are joined with no separator, unlike the counterparty parts, which are
            ' joined with spaces.
            lObjPozycja.Tresc = lFielsdArray(mvarFormatWbFileCsv.NrPolaTresc01 - 1)
            If mvarFormatWbFileCsv.Tresc02 = CApp.YesNo.Yes Then
                lObjPozycja.Tresc &= lFielsdArray(mvarFormatWbFileCsv.NrPolaTresc02 - 1)
            End If
            If mvarFormatWbFileCsv.Tresc03 = CApp.YesNo.Yes Then
                lObjPozycja.Tresc &= lFielsdArray(mvarFormatWbFileCsv.NrPolaTresc03 - 1)
            End If
            If mvarFormatWbFileCsv.Tresc04 = CApp.YesNo.Yes Then
                lObjPozycja.Tresc &= lFielsdArray(mvarFormatWbFileCsv.NrPolaTresc04 - 1)
            End If
            Do While InStr(lObjPozycja.Tresc, "  ") > 0
                lObjPozycja.Tresc = lObjPozycja.Tresc.Replace("  ", " ")
            Loop
            If Trim(mvarFormatWbFileCsv.SepMultiTextField) <> "" Then
                lObjPozycja.Tresc = lObjPozycja.Tresc.Replace(mvarFormatWbFileCsv.SepMultiTextField, "")
            End If
            If mvarFormatWbFileCsv.TrescDolaczKontrah = CApp.YesNo.Yes Then
                ' Appends ", " and the counterparty, then cuts the whole description to at most
                ' 150 characters.
                lObjPozycja.Tresc = Left(lObjPozycja.Tresc & ", " & lObjPozycja.Kontrahent, 150)
            End If

            ' A virtual account is read only for payments, and only when the format has a
            ' virtual-account column.
            If lObjPozycja.RodzajOperacji = CImportWbFilePozycja.ERodzajOperacji.Wplata Then
                If mvarFormatWbFileCsv.RachunekWirt = CFormatWbCsv.ERachunekWirt.Pole Then
                    If mvarFormatWbFileCsv.RachunekWirtPoprzFraza = CApp.YesNo.Yes Then
                        If InStr(lFielsdArray(mvarFormatWbFileCsv.NrPolaRachunekWirt - 1), mvarFormatWbFileCsv.RachunekWirtFraza) > 0 Then
                            ' Takes RachunekWirtIloscZnakow characters starting just after the
                            ' phrase. For example, with field "NR 1234567890", phrase "NR " and a
                            ' count of 10, InStr gives 1 and the start is 1+3=4, so "1234567890"
                            ' is taken. If the phrase is absent, the virtual number stays empty.
                            lObjPozycja.NrRachunkuWirt = Right(Trim(Mid(lFielsdArray(mvarFormatWbFileCsv.NrPolaRachunekWirt - 1), InStr(lFielsdArray(mvarFormatWbFileCsv.NrPolaRachunekWirt - 1), mvarFormatWbFileCsv.RachunekWirtFraza) + Len(mvarFormatWbFileCsv.RachunekWirtFraza), mvarFormatWbFileCsv.RachunekWirtIloscZnakow)), mvarFormatWbFileCsv.RachunekWirtIloscZnakow)
                        End If
                    Else
                        lObjPozycja.NrRachunkuWirt = Right(Trim(lFielsdArray(mvarFormatWbFileCsv.NrPolaRachunekWirt - 1)), mvarFormatWbFileCsv.RachunekWirtIloscZnakow)
                    End If
                    lObjPozycja.NrRachunkuWirt = lObjPozycja.NrRachunkuWirt.Replace(" ", "")
                    ' The main account is derived from the virtual one only when no main number
                    ' was found earlier, and only in ZRachWirtualnego mode; a result that is not
                    ' exactly 26 characters long is ignored.
                    If lObjPozycja.NrRachunkuGlownego = "" _
                       And mvarFormatWbFileCsv.RachunekGl = CFormatWbCsv.ERachunekGl.ZRachWirtualnego _
                       And lObjPozycja.NrRachunkuWirt <> "" Then
                        lStrNrRachunkuGlownego = ""
                        lStrNrRachunkuGlownego = GetNrRachunkuGlownego(lObjPozycja.NrRachunkuWirt)
                        If Len(lStrNrRachunkuGlownego) = 26 Then
                            lObjPozycja.NrRachunkuGlownego = lStrNrRachunkuGlownego
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            lRet = New CRet(False, "CreatePozycja: " & ex.Message)
        End Try
        Return lRet
    End Function

    ''' <summary>
    ''' Finds the main account behind a virtual number by matching it against bank accounts flagged
    ''' as having virtual sub-accounts, and returns the first match's NrRachunkuGl or "".
    ''' </summary>
    Private Function GetNrRachunkuGlownego(lStrNrRachunkuWirt As String) As String
        If lStrNrRachunkuWirt = "" Then Return ""

        For Each lObjRachunekBankowy As CRachunekBankowy In ObjApp.RachunkiBankowe
            If lObjRachunekBankowy.RachunkiWirt = CApp.YesNo.Yes Then
                ' The virtual number without its last four characters is compared with the same
                ' number of trailing characters of the registered account. For a 26-character
                ' virtual number, its first 22 characters are matched against the last 22 of
                ' NrRachunku. A number shorter than four characters makes Left/Right throw, which
                ' FillPozycja reports as a row error.
                If Right(lObjRachunekBankowy.NrRachunku, Len(lStrNrRachunkuWirt) - 4) = Left(lStrNrRachunkuWirt, Len(lStrNrRachunkuWirt) - 4) Then
                    Return lObjRachunekBankowy.NrRachunkuGl
                End If
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Classifies a field as cost or revenue by substring match against the ";"-separated code
    ''' lists, checking cost codes first, so a value that contains both a cost code and a revenue
    ''' code is a cost. As the class's default property, it can also be used as an index on a CWbCsv
    ''' instance.
    ''' </summary>
    Default Public ReadOnly Property GetTypKosztyPrzychody(lStrFieldValue As String) As CImportWbFilePozycja.EKosztPrzychod
        Get
            If Trim(mvarFormatWbFileCsv.KosztyKody) <> "" Then
                Dim lArrKosztyKody() As String = Split(mvarFormatWbFileCsv.KosztyKody, ";")
                For i As Integer = lArrKosztyKody.GetLowerBound(0) To lArrKosztyKody.GetUpperBound(0)
                    If InStr(lStrFieldValue, lArrKosztyKody(i)) > 0 Then
                        Return CImportWbFilePozycja.EKosztPrzychod.Koszt
                    End If
                Next
            End If

            If Trim(mvarFormatWbFileCsv.PrzychodyKody) <> "" Then
                Dim lArrPrzychodyKody() As String = Split(mvarFormatWbFileCsv.PrzychodyKody, ";")
                For i As Integer = lArrPrzychodyKody.GetLowerBound(0) To lArrPrzychodyKody.GetUpperBound(0)
                    If InStr(lStrFieldValue, lArrPrzychodyKody(i)) > 0 Then
                        Return CImportWbFilePozycja.EKosztPrzychod.Przychod
                    End If
                Next
            End If
            Return CImportWbFilePozycja.EKosztPrzychod.Brak
        End Get
    End Property

    ''' <summary>
    ''' Treats the row as a payment if the value in the payment main-account column matches a known
    ''' bank account's main number, and as a withdrawal otherwise. Lookup exceptions are rethrown to
    ''' the caller.
    ''' </summary>
    Public ReadOnly Property GetRodzajOperacjiPolozenieRachGl(lFields As String()) As CImportWbFilePozycja.ERodzajOperacji
        Get
            Try
                Dim lObjRachunekBankowy As CRachunekBankowy = ObjApp.RachunkiBankowe.ItemByNrRachunkuGl(lFields(mvarFormatWbFileCsv.NrPolaRachunekGlWplata - 1))
                If Not IsNothing(lObjRachunekBankowy) Then
                    Return CImportWbFilePozycja.ERodzajOperacji.Wplata
                Else
                    Return CImportWbFilePozycja.ERodzajOperacji.Wyplata
                End If
            Catch ex As Exception
                Throw
            End Try
            Return CImportWbFilePozycja.ERodzajOperacji.Wplata
        End Get
    End Property

    ''' <summary>
    ''' Matches a code exactly against the ";"-separated payment codes first, then the withdrawal
    ''' codes. For example, with payment codes "W1;W2", "W2" is a payment. Any unmatched code,
    ''' including one from empty lists, counts as a payment.
    ''' </summary>
    Public ReadOnly Property GetRodzajOperacji(lStrKod As String) As CImportWbFilePozycja.ERodzajOperacji
        Get
            If Trim(mvarFormatWbFileCsv.TypRodzajuOperacjiKodyWplat) <> "" Then
                Dim lArrKodyWplat() As String = Split(mvarFormatWbFileCsv.TypRodzajuOperacjiKodyWplat, ";")
                For i As Integer = lArrKodyWplat.GetLowerBound(0) To lArrKodyWplat.GetUpperBound(0)
                    If lArrKodyWplat(i) = lStrKod Then
                        Return CImportWbFilePozycja.ERodzajOperacji.Wplata
                    End If
                Next
            End If

            If Trim(mvarFormatWbFileCsv.TypRodzajuOperacjiKodyWyplat) <> "" Then
                Dim lArrKodyWyplat() As String = Split(mvarFormatWbFileCsv.TypRodzajuOperacjiKodyWyplat, ";")
                For i As Integer = lArrKodyWyplat.GetLowerBound(0) To lArrKodyWyplat.GetUpperBound(0)
                    If lArrKodyWyplat(i) = lStrKod Then
                        Return CImportWbFilePozycja.ERodzajOperacji.Wyplata
                    End If
                Next
            End If
            Return CImportWbFilePozycja.ERodzajOperacji.Wplata
        End Get
    End Property

    ''' <summary>
    ''' The sign convention comes from the format: with Minus_Wplata_Plus_Wyplata, -50 is a payment
    ''' and 50 a withdrawal, and the other setting reverses this. A zero amount, or any other
    ''' setting, falls through to payment.
    ''' </summary>
    Public ReadOnly Property GetRodzajOperacji(lDecKwota As Decimal) As CImportWbFilePozycja.ERodzajOperacji
        Get
            Select Case mvarFormatWbFileCsv.TypRodzajuOperacji
                Case CFormatWbCsv.ETypRodzajuOperacji.Minus_Wplata_Plus_Wyplata
                    If lDecKwota < 0 Then Return CImportWbFilePozycja.ERodzajOperacji.Wplata
                    If lDecKwota > 0 Then Return CImportWbFilePozycja.ERodzajOperacji.Wyplata
                Case CFormatWbCsv.ETypRodzajuOperacji.Minus_Wyplata_Plus_Wplata
                    If lDecKwota < 0 Then Return CImportWbFilePozycja.ERodzajOperacji.Wyplata
                    If lDecKwota > 0 Then Return CImportWbFilePozycja.ERodzajOperacji.Wplata
            End Select
            Return CImportWbFilePozycja.ERodzajOperacji.Wplata
        End Get
    End Property

    ''' <summary>
    ''' Parses a date text according to the configured format name and writes it to lData only on
    ''' success; an argumentless CRet is returned on the success paths. A parse failure or exception
    ''' gives a failed CRet that quotes the input.
    ''' </summary>
    Private Function PrepareFieldData(lStrData As String, ByRef lData As Date) As CRet
        Try
            Select Case mvarFormatWbFileCsv.DateFormat
                ' These formats are passed to IsDate/CDate as they are, so the current culture
                ' decides the day and month order, not the configured name.
                Case "rrrr-mm-dd", "dd-mm-rrrr", "rrrr.mm.dd", "dd.mm.rrrr"
                    If IsDate(lStrData) Then
                        lData = CDate(lStrData)
                        Return New CRet
                    End If
                Case "rrrrmmdd"
                    ' Compact year-first text is rebuilt as year-month-day from characters 1-4,
                    ' 5-6 and 7-8 before parsing.
                    If IsDate(Left(lStrData, 4) & "-" & Mid(lStrData, 5, 2) & "-" & Mid(lStrData, 7, 2)) Then
                        lData = CDate(Left(lStrData, 4) & "-" & Mid(lStrData, 5, 2) & "-" & Mid(lStrData, 7, 2))
                        Return New CRet
                    End If
                Case "ddmmrrrr"
                    ' Compact day-first text is rebuilt as day-month-year from characters 1-2, 3-4
                    ' and 5-8, and then parsed under the current culture.
                    If IsDate(Left(lStrData, 2) & "-" & Mid(lStrData, 3, 2) & "-" & Mid(lStrData, 5, 4)) Then
                        lData = CDate(Left(lStrData, 2) & "-" & Mid(lStrData, 3, 2) & "-" & Mid(lStrData, 5, 4))
                        Return New CRet
                    End If
                Case Else
                    If IsDate(lStrData) Then
                        lData = CDate(lStrData)
                        Return New CRet
                    End If
            End Select
        Catch ex As Exception
        End Try
        Return New CRet(False, "Data nie jest w prawidłowym formacie! """ & lStrData & """")
    End Function

    ''' <summary>
    ''' Checks that every column FillPozycja will read is present in the row and that the date and
    ''' amount parse, so that FillPozycja does not index past the array. It returns the first
    ''' problem found. A column numbered N is missing when the upper bound is below N-1: a 4-field
    ''' row (upper bound 3) lacks column 5.
    ''' </summary>
    Private Function ChkFieldsArray(lFielsdArray() As String) As CRet
        Dim lRet As New CRet
        Dim lStrNrRachunkuGlownego As String

        If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaDataOperacji - 1 Then
            Return New CRet(False, "ChkFieldsArray: Brak pola data operacji!")
        End If
        ' lDtPom only receives the parsed value; the check cares only whether parsing succeeds.
        Dim lDtPom As Date = Now
        lRet = PrepareFieldData(lFielsdArray(mvarFormatWbFileCsv.NrPolaDataOperacji - 1), lDtPom)
        If Not lRet.BResult Then
            Return New CRet(False, "ChkFieldsArray: W polu " & mvarFormatWbFileCsv.NrPolaDataOperacji & " oczekiwano daty operacji! """ & lFielsdArray(mvarFormatWbFileCsv.NrPolaDataOperacji - 1) & """")
        End If
        If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaKwotaOperacji - 1 Then
            Return New CRet(False, "ChkFieldsArray: Brak pola kwota operacji!")
        End If
        If mvarFormatWbFileCsv.KwotaWGroszach = CApp.YesNo.Yes Then
            ' The numeric check copies the conversion FillPozycja performs, so CDec there should
            ' not fail for an amount that passes here.
            If Not IsNumeric(lFielsdArray(mvarFormatWbFileCsv.NrPolaKwotaOperacji - 1)) Then
                Return New CRet(False, "ChkFieldsArray: W polu " & mvarFormatWbFileCsv.NrPolaKwotaOperacji & " oczekiwano kwoty operacji w groszach! """ & lFielsdArray(mvarFormatWbFileCsv.NrPolaKwotaOperacji - 1) & """")
            End If
        Else
            If Not IsNumeric(lFielsdArray(mvarFormatWbFileCsv.NrPolaKwotaOperacji - 1).Replace(mvarFormatWbFileCsv.SepDec, Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)) Then
                Return New CRet(False, "ChkFieldsArray: W polu " & mvarFormatWbFileCsv.NrPolaKwotaOperacji & " oczekiwano kwoty operacji! """ & lFielsdArray(mvarFormatWbFileCsv.NrPolaKwotaOperacji - 1) & """")
            End If
        End If
        If mvarFormatWbFileCsv.TypRodzajuOperacji = CFormatWbCsv.ETypRodzajuOperacji.KodWPolu Then
            If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaKodRodzajuOperacji - 1 Then
                Return New CRet(False, "ChkFieldsArray: Brak pola rodzaj operacji!")
            End If
        End If
        If mvarFormatWbFileCsv.KosztyPrzychody = CFormatWbCsv.EKosztyPrzychody.Pole Then
            If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaKosztyPrzychody - 1 Then
                Return New CRet(False, "ChkFieldsArray: Brak pola koszty / przychody!")
            End If
        End If
        If mvarFormatWbFileCsv.RachunekGl = CFormatWbCsv.ERachunekGl.Pole Then
            ' Both main-account columns are required, because the row's kind is not yet known at
            ' this point.
            If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaRachunekGlWplata - 1 _
               Or lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaRachunekGlWyplata - 1 Then
                Return New CRet(False, "ChkFieldsArray: Brak pola rachunek główny!")
            End If
        ElseIf mvarFormatWbFileCsv.RachunekGl = CFormatWbCsv.ERachunekGl.WierszNaglowka Then
            If IsNothing(mvarHeaderRow) OrElse mvarHeaderRow.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaRachunekGlNaglowek - 1 Then
                Return New CRet(False, "ChkFieldsArray: W nagłówku pliku brak pola Rachunek główny!")
            End If
            ' After spaces are removed, the header account number must be exactly 26 characters
            ' long; the error shows the actual length.
            lStrNrRachunkuGlownego = mvarHeaderRow(mvarFormatWbFileCsv.NrPolaRachunekGlNaglowek - 1).Replace(" ", "")
            If CDbl(Right(Len(lStrNrRachunkuGlownego), 26)) <> 26 Then
                Return New CRet(False, "ChkFieldsArray: W nagłówku pliku rachunek główny ma niepoprawną wartość! """ & Right(Len(lStrNrRachunkuGlownego), 26) & """")
            End If
        ElseIf mvarFormatWbFileCsv.RachunekGl = CFormatWbCsv.ERachunekGl.ZRachWirtualnego And mvarFormatWbFileCsv.RachunekWirt = CFormatWbCsv.ERachunekWirt.Brak Then
            Return New CRet(False, "ChkFieldsArray: Ustawiono uzyskanie numeru rachunku głównego z pomocą rachunku wirtualnego i jednocześnie ustawiono brak rachunku wirtualnego!")
        End If

        ' Counterparty account columns are required for both directions and in every
        ' RachunekKontrah mode.
        If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaRachunekKontrahWplata - 1 Then
            Return New CRet(False, "ChkFieldsArray: Brak pola ""Rachunek kontrahenta - wpłata""!")
        End If
        If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaRachunekKontrahWyplata - 1 Then
            Return New CRet(False, "ChkFieldsArray: Brak pola ""Rachunek kontrahenta - wypłata""!")
        End If
        ' Payment and withdrawal counterparty columns are both validated for the same reason: the
        ' kind is decided only in FillPozycja.
        If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaKontrahInfo01Wplata - 1 Then
            Return New CRet(False, "ChkFieldsArray: Brak pola ""Informacje o kontrahencie 01Wplata""!")
        End If
        If mvarFormatWbFileCsv.KontrahInfo02 = CApp.YesNo.Yes Then
            If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaKontrahInfo02Wplata - 1 Then
                Return New CRet(False, "ChkFieldsArray: Brak pola ""Informacje o kontrahencie 02Wplata""!")
            End If
        End If
        If mvarFormatWbFileCsv.KontrahInfo03 = CApp.YesNo.Yes Then
            If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaKontrahInfo03Wplata - 1 Then
                Return New CRet(False, "ChkFieldsArray: Brak pola ""Informacje o kontrahencie 03Wplata""!")
            End If
        End If
        If mvarFormatWbFileCsv.KontrahInfo04 = CApp.YesNo.Yes Then
            If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaKontrahInfo04Wplata - 1 Then
                Return New CRet(False, "ChkFieldsArray: Brak pola ""Informacje o kontrahencie 04Wplata""!")
            End If
        End If
        If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaKontrahInfo01Wyplata - 1 Then
            Return New CRet(False, "ChkFieldsArray: Brak pola ""Informacje o kontrahencie 01Wyplata""!")
        End If
        If mvarFormatWbFileCsv.KontrahInfo02 = CApp.YesNo.Yes Then
            If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaKontrahInfo02Wyplata - 1 Then
                Return New CRet(False, "ChkFieldsArray: Brak pola ""Informacje o kontrahencie 02Wyplata""!")
            End If
        End If
        If mvarFormatWbFileCsv.KontrahInfo03 = CApp.YesNo.Yes Then
            If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaKontrahInfo03Wyplata - 1 Then
                Return New CRet(False, "ChkFieldsArray: Brak pola ""Informacje o kontrahencie 03Wyplata""!")
            End If
        End If
        If mvarFormatWbFileCsv.KontrahInfo04 = CApp.YesNo.Yes Then
            If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaKontrahInfo04Wyplata - 1 Then
                Return New CRet(False, "ChkFieldsArray: Brak pola ""Informacje o kontrahencie 04Wyplata""!")
            End If
        End If
        If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaTresc01 - 1 Then
            Return New CRet(False, "Brak pola ""Treść operacji 01""!")
        End If
        If mvarFormatWbFileCsv.Tresc02 = CApp.YesNo.Yes Then
            If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaTresc02 - 1 Then
                Return New CRet(False, "ChkFieldsArray: Brak pola ""Treść operacji 02""!")
            End If
        End If
        If mvarFormatWbFileCsv.Tresc03 = CApp.YesNo.Yes Then
            If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaTresc03 - 1 Then
                Return New CRet(False, "ChkFieldsArray: Brak pola ""Treść operacji 03""!")
            End If
        End If
        If mvarFormatWbFileCsv.Tresc04 = CApp.YesNo.Yes Then
            If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaTresc04 - 1 Then
                Return New CRet(False, "ChkFieldsArray: Brak pola ""Treść operacji 04""!")
            End If
        End If

        If mvarFormatWbFileCsv.RachunekWirt = CFormatWbCsv.ERachunekWirt.Pole Then
            If lFielsdArray.GetUpperBound(0) < mvarFormatWbFileCsv.NrPolaRachunekWirt - 1 Then
                Return New CRet(False, "ChkFieldsArray: Brak pola ""Rachunek wirtualny""!")
            End If
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' Parses the stream into field arrays with TextFieldParser, which also handles quoted fields.
    ''' lRows is always replaced with a new list. Reading stops at the first malformed line; rows
    ''' before it stay in lRows, but the failure is returned, so LoadFile does not use them.
    ''' </summary>
    Private Function LoadFileRows(lStream As IO.Stream, lEncoding As Text.Encoding, lDelimiter As String, ByRef lRows As List(Of String())) As CRet
        Dim lRet As New CRet

        lRows = New List(Of String())

        Try
            Using lTFP As New Microsoft.VisualBasic.FileIO.TextFieldParser(lStream, lEncoding)
                lTFP.TextFieldType = FileIO.FieldType.Delimited
                lTFP.SetDelimiters(lDelimiter)

                Dim lFields As String()
                ' A 1-based counter of the row being read, used only in the error message.
                Dim lntRow As Integer = 1
                Do While Not lTFP.EndOfData
                    Try
                        lFields = lTFP.ReadFields
                        lRows.Add(lFields)
                        lntRow += 1
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        lRet = New CRet(False, "Wystąpił problem podczas wczytywania wiersza (" & lntRow & ") pliku." & ex.Message)
                        Exit Do
                    End Try
                Loop
            End Using
        Catch ex As Exception
            lRet = New CRet(False, "Wystąpił problem podczas wczytywania pliku." & ex.Message)
        End Try
        Return lRet
    End Function

    ''' <summary>
    ''' Entry point for import: it loads, parses and converts the file into positions. The caller
    ''' must check the result before calling FillDokumentKsiegowy.
    ''' </summary>
    Friend Function LoadFile(lStrFileName As String) As CRet
        Dim lRet As New CRet(False)
        Dim lFileStream As IO.FileStream = Nothing
        Dim lFileRecords As List(Of String()) = Nothing

        Try
            ' The bank-account collection is refreshed first, because the operation-kind,
            ' virtual-account and account lookups iterate it while rows are processed.
            ObjApp.RachunkiBankowe.FillCollection(True)

            lFileStream = IO.File.OpenRead(lStrFileName)
            ' CodePage is converted to an Integer code-page number for Encoding.GetEncoding;
            ' SepField is the field delimiter.
            lRet = LoadFileRows(lFileStream, Text.Encoding.GetEncoding(CInt(mvarFormatWbFileCsv.CodePage)), mvarFormatWbFileCsv.SepField, lFileRecords)
            lFileStream.Close()
            lFileStream.Dispose()

            If lRet.BResult Then
                If lFileRecords.Count > 0 Then
                    ' With a single record and both header and footer declared, the same record
                    ' serves as both and no position is built.
                    If mvarFormatWbFileCsv.HeaderRow = CApp.YesNo.Yes And lFileRecords.Count > 0 Then
                        mvarHeaderRow = lFileRecords.Item(0)
                    End If
                    If mvarFormatWbFileCsv.FooterRow = CApp.YesNo.Yes Then
                        mvarFooterRow = lFileRecords.Item(lFileRecords.Count - 1)
                    End If
                    lRet = FillCollPozycje(lFileRecords)
                Else
                    lRet = New CRet(False, "Brak wierszy w pliku.")
                End If
            End If

        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        Finally
            If lFileStream IsNot Nothing Then lFileStream.Dispose()
        End Try
        Return lRet
    End Function

    Private Function GetKontoBank(lStrNrRachunkuGl As String) As CKonto
        For Each lObjRachunekBankowy As CRachunekBankowy In ObjApp.RachunkiBankowe
            If lObjRachunekBankowy.NrRachunkuGl = lStrNrRachunkuGl Then
                Return New CKonto(lObjRachunekBankowy.NrKontaBank, "")
            End If
        Next
        Return Nothing
    End Function

    Private Function GetKontoKoszty(lStrNrRachunkuGl As String) As CKonto
        For Each lObjRachunekBankowy As CRachunekBankowy In ObjApp.RachunkiBankowe
            If lObjRachunekBankowy.NrRachunkuGl = lStrNrRachunkuGl Then
                Return New CKonto(lObjRachunekBankowy.NrKontaKoszty, "")
            End If
        Next
        Return Nothing
    End Function

    Private Function GetKontoPrzychody(lStrNrRachunkuGl As String) As CKonto
        For Each lObjRachunekBankowy As CRachunekBankowy In ObjApp.RachunkiBankowe
            If lObjRachunekBankowy.NrRachunkuGl = lStrNrRachunkuGl Then
                Return New CKonto(lObjRachunekBankowy.NrKontaPrzychody, "")
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds one document position per imported position, each with two entries of equal amount on
    ''' opposite sides. A payment debits (Wn) the bank account and credits (Ma) the counterparty; a
    ''' withdrawal does the reverse. For example, a 100.00 payment gives bank Wn 100.00 and
    ''' counterparty Ma 100.00. On an exception, positions added before it remain in the document.
    ''' </summary>
    Public Function FillDokumentKsiegowy(lObjOkres As COkres, lObjRejestr As CRejestrDokumentow, lObjDokumentKsiegowy As CDokumentKsiegowy) As CRet
        Dim lRet As New CRet

        Dim lObjRachunekKontrahenta As CKonto = Nothing
        Dim lObjKontoKontrahenta As CKonto = Nothing

        Try
            lObjDokumentKsiegowy.DataWprowadzenia = ObjApp.CurrentUser.Config.DataSystemowa
            ' New objects built from the Ids are assigned, rather than the passed instances
            ' themselves.
            lObjDokumentKsiegowy.Okres = New COkres(lObjOkres.Id)
            lObjDokumentKsiegowy.RejestrDokumentow = New CRejestrDokumentow(lObjRejestr.Id)
            lObjDokumentKsiegowy.Tresc = "Wyciąg bankowy"
            For Each lObjPozycjaWB As CImportWbFilePozycja In mvarPozycje
                ' These header fields are overwritten for each position, so after the loop they
                ' reflect the last position; the number has the form "WB " plus the date as
                ' yyyy-MM-dd.
                lObjDokumentKsiegowy.DataDokumentu = lObjPozycjaWB.Data
                lObjDokumentKsiegowy.DataZdarzenia = lObjPozycjaWB.Data
                lObjDokumentKsiegowy.TerminPlatnosci = lObjPozycjaWB.Data
                lObjDokumentKsiegowy.NrDokumentu = "WB " & Format(lObjPozycjaWB.Data, "yyyy-MM-dd")

                lObjRachunekKontrahenta = Nothing
                lObjKontoKontrahenta = Nothing

                ' The bank side comes from the position's main account; an unknown number gives
                ' Nothing, which is replaced with an empty CKonto below.
                lObjRachunekKontrahenta = GetKontoBank(lObjPozycjaWB.NrRachunkuGlownego)

                Select Case lObjPozycjaWB.RodzajOperacji

                    Case CImportWbFilePozycja.ERodzajOperacji.Wplata
                        ' A revenue-coded payment goes to the bank's revenue account. Otherwise a
                        ' virtual number of at least 12 characters is tried first, then the source
                        ' account number.
                        If lObjPozycjaWB.KosztPrzychod = CImportWbFilePozycja.EKosztPrzychod.Przychod Then
                            lObjKontoKontrahenta = GetKontoPrzychody(lObjPozycjaWB.NrRachunkuGlownego)
                        Else
                            If Len(lObjPozycjaWB.NrRachunkuWirt) >= 12 Then
                                lObjKontoKontrahenta = GetKontoByNrRachunkuWirt(lObjPozycjaWB.NrRachunkuWirt)
                            End If
                            If IsNothing(lObjKontoKontrahenta) Then
                                lObjKontoKontrahenta = GetKontoByPrvNrRachunkuKontrahenta(lObjPozycjaWB.NrRachunkuZrodlowego)
                            End If
                        End If

                    Case CImportWbFilePozycja.ERodzajOperacji.Wyplata
                        ' A cost-coded withdrawal goes to the bank's cost account; otherwise the
                        ' counterparty is looked up by destination account number.
                        If lObjPozycjaWB.KosztPrzychod = CImportWbFilePozycja.EKosztPrzychod.Koszt Then
                            lObjKontoKontrahenta = GetKontoKoszty(lObjPozycjaWB.NrRachunkuGlownego)
                        Else
                            lObjKontoKontrahenta = GetKontoByPrvNrRachunkuKontrahenta(lObjPozycjaWB.NrRachunkuDocelowego)
                        End If

                End Select

                ' Empty accounts let the entries still be created when no account was found, so
                ' the position is kept and balanced.
                If IsNothing(lObjRachunekKontrahenta) Then lObjRachunekKontrahenta = New CKonto
                If IsNothing(lObjKontoKontrahenta) Then lObjKontoKontrahenta = New CKonto

                Dim lObjPozycjaDokumentu As New CPozycjaDokumentu(lObjDokumentKsiegowy)
                lObjPozycjaDokumentu.Opis = Trim(lObjPozycjaWB.Tresc)

                Dim lObjZapisKsiegowy As New CZapisKsiegowy(lObjPozycjaDokumentu)
                lObjZapisKsiegowy.Konto = lObjRachunekKontrahenta
                Select Case lObjPozycjaWB.RodzajOperacji
                    Case CImportWbFilePozycja.ERodzajOperacji.Wplata
                        lObjZapisKsiegowy.KwotaWn = lObjPozycjaWB.Kwota
                    Case CImportWbFilePozycja.ERodzajOperacji.Wyplata
                        lObjZapisKsiegowy.KwotaMa = lObjPozycjaWB.Kwota
                End Select
                lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)

                lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
                lObjZapisKsiegowy.Konto = lObjKontoKontrahenta
                Select Case lObjPozycjaWB.RodzajOperacji
                    Case CImportWbFilePozycja.ERodzajOperacji.Wplata
                        lObjZapisKsiegowy.KwotaMa = lObjPozycjaWB.Kwota
                    Case CImportWbFilePozycja.ERodzajOperacji.Wyplata
                        lObjZapisKsiegowy.KwotaWn = lObjPozycjaWB.Kwota
                End Select
                lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)

                lObjDokumentKsiegowy.Pozycje.Add(lObjPozycjaDokumentu)
            Next
        Catch ex As Exception
            lRet = New CRet(False, ex.Message)
        End Try
        Return lRet
    End Function

    ''' <summary>
    ''' Looks up the accounting account and dictionary entry whose registered bank number ends with
    ''' the virtual number, restricted to the Ksiegi record type. Only the first row is used, and a
    ''' non-positive Id is treated as not found.
    ''' </summary>
    Private Function GetKontoByNrRachunkuWirt(lStrNrRachunkuWirt As String) As CKonto
        Dim lObjKonto As CKonto = Nothing

        If Trim(lStrNrRachunkuWirt) = "" Then Return Nothing

        ' RIGHT uses the virtual number's own length, so a 12-character number matches the last 12
        ' characters of stored numbers; single quotes are doubled to keep the value inside the SQL
        ' literal.
        Dim lDt As DataTable = ObjApp.Db.GetDataTableBySql("SELECT IdKonta, IdPozycjiSlownika FROM tbRachunkiBankowePozycjiSlownika " &
                                                           " WHERE TypEwidencji = " & CEwidencja.eTypEwidencji.Ksiegi & " AND RIGHT(NrRachunku," & Len(lStrNrRachunkuWirt) & ") = '" & lStrNrRachunkuWirt.Replace("'", "''") & "' ")
        If lDt.Rows.Count > 0 Then
            Dim lDataRow As DataRow = lDt.Rows(0)
            lObjKonto = New CKonto(CInt(lDataRow.Item("IdKonta")), CInt(lDataRow.Item("IdPozycjiSlownika")))
            If lObjKonto.Id > 0 Then
                Return lObjKonto
            Else
                Return Nothing
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Finds a settlement account (Rozrachunkowe = 1) whose dictionary entry has exactly this bank
    ''' account number. An empty input returns an empty CKonto rather than Nothing.
    ''' </summary>
    Private Function GetKontoByPrvNrRachunkuKontrahenta(lStrNrRachunku As String) As CKonto
        If lStrNrRachunku = "" Then Return New CKonto

        Dim lObjKonto As CKonto = Nothing

        ' Ordering by NrKontaValue makes the first row, which is the one used, the lowest-numbered
        ' matching account when several match.
        Dim lDt As DataTable = ObjApp.Db.GetDataTableBySql("SELECT tbKonta.Id AS IdKonta, tbPozycjeSlownikow.Id AS IdPozycjiSlownika " &
                                                           " FROM  tbKonta INNER JOIN" &
                                                           " tbPozycjeSlownikow ON tbKonta.IdSlownika = tbPozycjeSlownikow.IdSlownika " &
                                                           " WHERE (tbKonta.Rozrachunkowe = 1) AND (tbPozycjeSlownikow.NrKontaBankowego = '" & lStrNrRachunku.Replace("'", "''") & "') " &
                                                           " ORDER BY tbKonta.NrKontaValue ")
        If lDt.Rows.Count > 0 Then
            Dim lDataRow As DataRow = lDt.Rows(0)
            lObjKonto = New CKonto(CInt(lDataRow.Item("IdKonta")), CInt(lDataRow.Item("IdPozycjiSlownika")))
            If lObjKonto.Id > 0 Then
                Return lObjKonto
            Else
                Return Nothing
            End If
        End If
        Return Nothing
    End Function

End Class
