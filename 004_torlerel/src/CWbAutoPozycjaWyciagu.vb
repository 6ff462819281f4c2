' Models one entry built from an imported file row and prepared for posting. It holds its
' ewidencja and document register, debit and credit accounts, amount, dates and texts, and the
' source FileRow. The entry should be filled first; Validate then checks the fields, rebuilds
' InfoItems with error and warning messages, and sets Status. Status stays Brak until Validate has
' run, so Status and InfoItems are only meaningful after that call.
Imports torlerel.CApp

Public Class CWbAutoPozycjaWyciagu
    Inherits CObject

    ''' <summary>
    ''' Created empty, so Ewidencja is never Nothing unless a caller assigns Nothing.
    ''' </summary>
    Private mvarEwidencja As New CWbAutoEwidencja
    Friend Status As eStatus = eStatus.Brak
    Friend NrDokumentu As String = ""
    Private mvarRejestr As New CWbAutoRejestrDokumentow
    Friend DataDokumentu As Date = EmptyDate
    Friend TerminPlatnosci As Date = EmptyDate
    Friend Tresc As String = ""
    Friend Opis As String = ""

    Friend KontoWn As New CWbAutoKontoKsiegowe
    Friend KontoMa As New CWbAutoKontoKsiegowe
    Friend Kwota As Decimal = 0

    Friend FileRow As New CWbAutoFileRow
    ''' <summary>
    ''' Validate replaces this collection on each run, so a reference taken earlier from InfoItems
    ''' keeps the old messages.
    ''' </summary>
    Private mvarInfoItems As New Collection


    Public Enum eStatus
        Brak = 0
        Ok = 1
        Blad = 2
    End Enum


    ''' <summary>
    ''' The document date formatted as six yyyyMM digits and converted implicitly to Integer, giving
    ''' year × 100 + month.
    ''' </summary>
    Friend ReadOnly Property RokMiesiac() As Integer
        Get
            RokMiesiac = Left(Format(DataDokumentu, "yyyyMM"), 6)
        End Get
    End Property

    Friend ReadOnly Property InfoItems() As Collection
        Get
            InfoItems = mvarInfoItems
        End Get
    End Property
    Friend Property Rejestr() As CWbAutoRejestrDokumentow
        Get
            Rejestr = mvarRejestr
        End Get
        Set(value As CWbAutoRejestrDokumentow)
            mvarRejestr = value
        End Set
    End Property
    Friend Property Ewidencja() As CWbAutoEwidencja
        Get
            Ewidencja = mvarEwidencja
        End Get
        Set(value As CWbAutoEwidencja)
            mvarEwidencja = value
        End Set
    End Property
    ''' <summary>
    ''' Returns True only when every check passes, but it does not stop at the first failure, so all
    ''' problems are reported together.
    ''' </summary>
    Friend Function Validate() As Boolean
        Validate = True
        mvarInfoItems = New Collection
        ' Without an assigned ewidencja only this one error is recorded; the other checks are
        ' skipped because their messages quote the ewidencja's name and street.
        If IsNothing(Ewidencja) OrElse Ewidencja.SymbolEwidencji = "" Then
            Validate = False
            InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Nie można przyporządkować pozycji wyciągu do ewidencji! Wiersz: " & FileRow.NrWiersza), Nothing, Nothing, Nothing)
        Else
            If DataDokumentu = EmptyDate Then
                Validate = False
                InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Nieprawidłowa data dokumentu!"), Nothing, Nothing, Nothing)
            End If

            If KontoWn.NrKonta = "" Then
                Validate = False
                InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Brak konta Wn! Wiersz: " & FileRow.NrWiersza & " Ewidencja: " & Ewidencja.Nazwa & ", " & Ewidencja.Ulica), Nothing, Nothing, Nothing)
            End If

            If KontoMa.NrKonta = "" Then
                Validate = False
                InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Brak konta Ma! Wiersz: " & FileRow.NrWiersza & " Ewidencja: " & Ewidencja.Nazwa & ", " & Ewidencja.Ulica), Nothing, Nothing, Nothing)
            End If

            ' Zero and negative amounts both fail, so the amount must be strictly positive
            ' whatever the row type.
            If Kwota <= 0 Then
                Validate = False
                InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Nieprawidłowa kwota! Wiersz: " & FileRow.NrWiersza & " Ewidencja: " & Ewidencja.Nazwa & ", " & Ewidencja.Ulica), Nothing, Nothing, Nothing)
            End If

            If NrDokumentu = "" Then
                Validate = False
                InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Nieprawidłowy numer dokumentu! Wiersz: " & FileRow.NrWiersza & " Ewidencja: " & Ewidencja.Nazwa & ", " & Ewidencja.Ulica), Nothing, Nothing, Nothing)
            End If

            ' A missing description is replaced with a placeholder and logged as a warning
            ' (Uwaga), but it still makes Validate return False.
            If Opis = "" Then
                Opis = "Brak opisu operacji"
                Validate = False
                InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Brak opisu operacji! Wiersz: " & FileRow.NrWiersza & " Ewidencja: " & Ewidencja.Nazwa & ", " & Ewidencja.Ulica), Nothing, Nothing, Nothing)
            End If

            ' A register with Id 0 counts as missing, the same as Nothing.
            If IsNothing(Rejestr) OrElse Rejestr.Id = 0 Then
                Validate = False
                InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Brak rejestru dokumentów księgowych! Wiersz: " & FileRow.NrWiersza & " Ewidencja: " & Ewidencja.Nazwa & ", " & Ewidencja.Ulica), Nothing, Nothing, Nothing)
            End If

            If TerminPlatnosci = EmptyDate Then
                Validate = False
                InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Nieprawidłowy(a) termin płatności (data zapłaty)!"), Nothing, Nothing, Nothing)
            End If

            If Tresc = "" Then
                Validate = False
                InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Brak treści dokumentu! Wiersz: " & FileRow.NrWiersza & " Ewidencja: " & Ewidencja.Nazwa & ", " & Ewidencja.Ulica), Nothing, Nothing, Nothing)
            End If
        End If
        ' Status mirrors the result: Ok after a clean pass, and Blad after any failed check,
        ' including the description warning.
        If Validate = True Then
            Status = eStatus.Ok
        Else
            Status = eStatus.Blad
        End If
    End Function
End Class
