''' <summary>
''' Holds the data of a semicolon-separated accounting exchange file. It loads such a file into
''' posting documents and their lines, and exports rent documents (CDokumentCzynszowy) back into
''' that format. ImpLoad runs the import in order: read lines into Rows, group each N row with the P
''' rows after it into a CGlobalImpExpDokKs, match each document to a ledger (ewidencja) of the
''' license owner by NIP, and register the accounts, registers and periods the document uses in
''' keyed collections. It then passes the whole object to CGlobalChanges for checking, copies
''' account names into the lines and checks every document. Errors gathered at each step go to
''' ChkInfoListItems, and ImpKsiegujDokumenty hands the loaded set to CGlobalChanges for booking.
''' </summary>
Public Class CGlobalImpExp
    ''' <summary>
    ''' Documents built by ImpCreateDoksFromRows on import, or by ExpAddDokumentFromDokCz on export;
    ''' ExpSaveToFile writes them out in this order.
    ''' </summary>
    Public Dokumenty As New Collection
    ''' <summary>
    ''' Ledgers found for the loaded documents, keyed by NIP, symbol and year joined with no
    ''' separator, so each combination is stored once.
    ''' </summary>
    Public Ewidencje As New Collection
    ''' <summary>
    ''' Every non-empty line of the loaded file as a CGlobalImpExpRow; ImpLoadFromFile only appends,
    ''' so a second load adds to the rows already held.
    ''' </summary>
    Public Rows As New Collection
    ''' <summary>
    ''' Accounts keyed by ledger symbol, year and account number joined, e.g. symbol "AB", year 2020
    ''' and account "20101" give the key "AB202020101".
    ''' </summary>
    Public Konta As New Collection
    ''' <summary>
    ''' Registers keyed by ledger symbol, year and register symbol, filled by AddRejestr.
    ''' </summary>
    Public Rejestry As New Collection
    ''' <summary>
    ''' Periods keyed by ledger symbol, year and the yyyymm number of the document month, filled by
    ''' AddOkres.
    ''' </summary>
    Public Okresy As New Collection
    ''' <summary>
    ''' Error messages from loading and checking; every AddChkInfoListItemError overload appends
    ''' here as a Blad item.
    ''' </summary>
    Public ChkInfoListItems As New Collection
    ''' <summary>
    ''' Messages added through AddInfoListKsieguj, kept apart from the load errors in
    ''' ChkInfoListItems.
    ''' </summary>
    Public InfoListKsieguj As New Collection

    ''' <summary>
    ''' One ledger, identified by NIP, symbol and year; the import classes below point to it to say
    ''' which ledger they belong to.
    ''' </summary>
    Public Class CGlobalImpExpEwidencja
        Public Symbol As String = ""
        Public Nazwa As String = ""
        Public Nip As String = ""
        ''' <summary>
        ''' Nothing for an Integer is 0, and the ImpCheck functions below treat a year of 0 as
        ''' missing.
        ''' </summary>
        Public Rok As Integer = Nothing
        Public ChkInfoListItems As New Collection

        Public Sub New(ByVal lStrNip As String, ByVal lStrSymbol As String, ByVal lRok As Integer, ByVal lStrNazwa As String)
            MyBase.New()
            Symbol = lStrSymbol
            Nazwa = lStrNazwa
            Nip = lStrNip
            Rok = lRok
        End Sub
    End Class

    ''' <summary>
    ''' A register referenced by an imported document; ImpFillEKRO creates it with an empty name and
    ''' no Id, so ImpIsOk stays False until those are filled in.
    ''' </summary>
    Public Class CGlobalImpExpRejestr
        Private mvarImpIsOk As Boolean = False
        Private mvarImpChecked As Boolean = False

        Public Ewidencja As CGlobalImpExpEwidencja
        ''' <summary>
        ''' Stays 0 unless set after construction; ImpCheck rejects 0.
        ''' </summary>
        Public Id As Integer = Nothing
        Public Symbol As String = ""
        Public Nazwa As String = ""

        Public Sub New(ByVal lObjEwidencja As CGlobalImpExpEwidencja, ByVal lStrSymbol As String, ByVal lStrNazwa As String)
            MyBase.New()
            Ewidencja = lObjEwidencja
            Symbol = lStrSymbol
            Nazwa = lStrNazwa
        End Sub

        ''<description>
        ''Czy poprawny. Sprawdza czy wszystkie pola uzupełnione poprawnie
        ''i dane w bazie
        ''</description>
        Public ReadOnly Property ImpIsOk() As Boolean
            Get
                ' The check runs once, on the first read, and the answer is cached; field changes
                ' made after that first read do not change ImpIsOk.
                If Not mvarImpChecked Then
                    mvarImpIsOk = ImpCheck()
                    mvarImpChecked = True
                End If
                Return mvarImpIsOk
            End Get
        End Property

        ''' <summary>
        ''' Valid only with a ledger that has a symbol and a non-zero year, a non-zero Id and a
        ''' non-empty symbol and name.
        ''' </summary>
        Private Function ImpCheck() As Boolean
            If IsNothing(Ewidencja) Then
                Return False
            ElseIf Ewidencja.Symbol = "" Or Ewidencja.Rok = Nothing Then
                Return False
            ElseIf Id = Nothing Then
                Return False
            ElseIf Symbol = "" Then
                Return False
            ElseIf Nazwa = "" Then
                Return False
            Else
                Return True
            End If
        End Function
    End Class

    ''' <summary>
    ''' A month period of a ledger, identified by a yyyymm number such as 202103 for month 3 of year
    ''' 2021.
    ''' </summary>
    Public Class CGlobalImpExpOkres
        Private mvarImpIsOk As Boolean = False
        Private mvarImpChecked As Boolean = False

        Public Ewidencja As CGlobalImpExpEwidencja
        Public Id As Integer = Nothing
        Public RokMiesiac As Integer = Nothing
        Public Nazwa As String = ""
        ''' <summary>
        ''' Starts as Zamkniety, and ImpCheck rejects that value, so ImpIsOk is False until Status
        ''' is set to another value.
        ''' </summary>
        Public Status As COkres.StatusOkresu = COkres.StatusOkresu.Zamkniety

        Public Sub New(ByVal lObjEwidencja As CGlobalImpExpEwidencja, ByVal lRokMiesiac As Integer, ByVal lStrNazwa As String)
            MyBase.New()
            Ewidencja = lObjEwidencja
            RokMiesiac = lRokMiesiac
            Nazwa = lStrNazwa
        End Sub

        ''<description>
        ''Czy poprawny. Sprawdza czy wszystkie pola uzupełnione poprawnie
        ''i dane w bazie
        ''</description>
        Public ReadOnly Property ImpIsOk() As Boolean
            Get
                If Not mvarImpChecked Then
                    mvarImpIsOk = ImpCheck()
                    mvarImpChecked = True
                End If
                Return mvarImpIsOk
            End Get
        End Property

        ''' <summary>
        ''' Needs a ledger with symbol and year, a non-zero Id, a positive RokMiesiac, a name, and a
        ''' status other than Zamkniety.
        ''' </summary>
        Private Function ImpCheck() As Boolean
            If IsNothing(Ewidencja) Then
                Return False
            ElseIf Ewidencja.Symbol = "" Or Ewidencja.Rok = Nothing Then
                Return False
            ElseIf Id = Nothing Then
                Return False
            ElseIf RokMiesiac <= 0 Then
                Return False
            ElseIf Nazwa = "" Then
                Return False
            ElseIf Status = COkres.StatusOkresu.Zamkniety Then
                Return False
            Else
                Return True
            End If
        End Function
    End Class


    ''' <summary>
    ''' An account used by an imported document; ImpFillEKRO creates it with an empty name, and
    ''' FillNazwyKont copies Nazwa into the document lines.
    ''' </summary>
    Public Class CGlobalImpExpKonto
        Private mvarImpIsOk As Boolean = False
        Private mvarImpChecked As Boolean = False

        Public Ewidencja As CGlobalImpExpEwidencja = Nothing
        Public Id As Integer = Nothing
        Public IdPozycjiSlownika As Integer = Nothing
        Public NrKonta As String = ""
        Public Nazwa As String = ""
        ''' <summary>
        ''' False by default, and ImpCheck rejects False, so only accounts marked as analytical
        ''' pass.
        ''' </summary>
        Public Analityczne As Boolean

        Public Sub New(ByVal lObjEwidencja As CGlobalImpExpEwidencja, ByVal lStrNrKonta As String, ByVal lStrNazwa As String)
            MyBase.New()
            Ewidencja = lObjEwidencja
            NrKonta = lStrNrKonta
            Nazwa = lStrNazwa
        End Sub

        ''<description>
        ''Czy poprawny. Sprawdza czy wszystkie pola uzupełnione poprawnie
        ''i dane w bazie
        ''</description>
        Public ReadOnly Property ImpIsOk() As Boolean
            Get
                If Not mvarImpChecked Then
                    mvarImpIsOk = ImpCheck()
                    mvarImpChecked = True
                End If
                Return mvarImpIsOk
            End Get
        End Property

        ''' <summary>
        ''' Needs a ledger with symbol and year, an account number of at least 5 characters, a name,
        ''' Analityczne set, and a non-zero Id.
        ''' </summary>
        Private Function ImpCheck() As Boolean
            If IsNothing(Ewidencja) Then
                Return False
            ElseIf Ewidencja.Symbol = "" Or Ewidencja.Rok = Nothing Then
                Return False
            ElseIf Len(NrKonta) < 5 Then
                Return False
            ElseIf Nazwa = "" Then
                Return False
            ElseIf Analityczne = False Then
                Return False
            ElseIf Id = Nothing Then
                Return False
            Else
                Return True
            End If
        End Function
    End Class

    ''' <summary>
    ''' A posting document matching one N row of the file, with its lines in Pozycje; it can be
    ''' filled from a file row or built in code, and can write itself back as file rows.
    ''' </summary>
    Public Class CGlobalImpExpDokKs
        Private mvarImpIsOk As Boolean = False
        Private mvarImpChecked As Boolean = False

        ''' <summary>
        ''' Row type marker; ImpCheck and ExpCheck accept only "N".
        ''' </summary>
        Public Typ As String = "N"
        Public NipNabywca As String = ""
        Public SymbolRejestru As String = ""
        Public NrDokumentu As String = ""
        Public DataDokumentu As Date
        Public DataZdarzenia As Date
        Public TerminPlatnosci As Date
        Public Tresc As String = ""
        Public NrKontaWn As String = ""
        Public NrKontaMa As String = ""
        Public KwotaWn As Decimal = 0
        Public KwotaMa As Decimal = 0
        ''' <summary>
        ''' The source row of an imported document, kept so it can be traced back; documents built
        ''' for export leave it Nothing.
        ''' </summary>
        Public SrcFileRow As CGlobalImpExpRow
        Public Ewidencja As CGlobalImpExpEwidencja = Nothing
        ''' <summary>
        ''' The document's lines of type CGlobalImpExpDokKsPozycja, indexed from 1 as in any VB
        ''' Collection.
        ''' </summary>
        Public Pozycje As New Collection

        ''' <summary>
        ''' An N row must split into at least 12 fields, in the order of eFields.
        ''' </summary>
        Private Const V_FIELDS_COUNT As Integer = 12

        Public ReadOnly Property Rok() As Integer
            Get
                ' Year of the document date, used by ImpFillEKRO to find the ledger period.
                Return Year(DataDokumentu)
            End Get
        End Property

        Public ReadOnly Property RokMiesiac() As Integer
            Get
                ' Year padded to four digits and month padded to two are joined and read as a
                ' number, so month 3 of year 2021 gives 202103; AddOkres uses this as the period
                ' key.
                Return CInt(Format(Year(DataDokumentu), "0000") & Format(Month(DataDokumentu), "00"))
            End Get
        End Property

        ''' <summary>
        ''' Drops dashes and spaces so the NIP goes out as bare digits, e.g. "12-34 5" becomes
        ''' "12345".
        ''' </summary>
        Private Function PrepareNip(ByVal lStrNip As String) As String
            Dim vStrResult As String = lStrNip
            vStrResult = vStrResult.Replace("-", "")
            vStrResult = vStrResult.Replace(" ", "")
            Return vStrResult
        End Function

        ''' <summary>
        ''' Removes semicolons so a text cannot add fields to the exported row and shift the
        ''' columns.
        ''' </summary>
        Private Function PrepareTekst(ByVal lStrTekst As String) As String
            Dim vStrResult As String = lStrTekst
            vStrResult = vStrResult.Replace(";", "")
            Return vStrResult
        End Function

        ''' <summary>
        ''' Export-side check: adds one Blad item per problem to lObjRet and sets BResult to False
        ''' if lObjRet then holds any item, including items it held before the call.
        ''' </summary>
        Public Sub ExpCheck(ByRef lObjRet As CRet)
            ' The comparisons group from the left, so this reads (Typ = "N") = False and is true
            ' for any other type.
            If Typ = "N" = False Then lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Błędne pole: typ wiersza. Oczekiwano wartości: N"))
            If Len(NipNabywca) <> 10 Then lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Błędny NIP nabywcy."))
            If Len(SymbolRejestru) = 0 Then lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Błędny symbol rejestru dokumentów."))
            If NrDokumentu = "" Then lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Brak numeru dokumentu."))
            If Tresc = "" Then lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Brak treści dokumentu."))
            ' An account given on one side needs a non-zero amount on that side; an empty account
            ' may have any amount.
            If NrKontaWn <> "" And KwotaWn = 0 Then lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Błędna dekretacja strony WN."))
            If NrKontaMa <> "" And KwotaMa = 0 Then lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Błędna dekretacja strony MA."))
            If NrKontaWn = "" And NrKontaMa = "" Then lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Brak konta WN lub MA."))

            Dim vObjPozycja As CGlobalImpExpDokKsPozycja
            For Each vObjPozycja In Pozycje
                vObjPozycja.ExpCheck(lObjRet)
            Next

            ' The lines have added their own items by now, so one bad line is enough to fail the
            ' whole document.
            If lObjRet.InfoItems.Count > 0 Then lObjRet.BResult = False
        End Sub

        ''' <summary>
        ''' Import-side check, read through IsOk. Besides the header fields it needs a ledger with
        ''' symbol, name and year, equal Wn and Ma totals, at least two lines, each line passing
        ''' IsOk, and every line after the first on the other side from the first.
        ''' </summary>
        Public Function ImpCheck() As Boolean
            If Typ = "N" = False Then
                Return False
            ElseIf Len(NipNabywca) <> 10 Then
                Return False
            ElseIf Len(SymbolRejestru) = 0 Then
                Return False
            ElseIf NrDokumentu = "" Then
                Return False
            ElseIf Tresc = "" Then
                Return False
            ElseIf NrKontaWn <> "" And KwotaWn = 0 Then
                Return False
            ElseIf NrKontaMa <> "" And KwotaMa = 0 Then
                Return False
            ElseIf NrKontaWn = "" And NrKontaMa = "" Then
                Return False
            ElseIf IsNothing(Ewidencja) OrElse Ewidencja.Symbol = "" Then
                Return False
            ElseIf IsNothing(Ewidencja) OrElse Ewidencja.Nazwa = "" Then
                Return False
            ElseIf IsNothing(Ewidencja) OrElse Ewidencja.Rok = Nothing Then
                Return False
            ElseIf RazemWrWn() <> RazemWrMa() Then
                Return False
            ElseIf Pozycje.Count <= 1 Then
                Return False
            End If
            Dim vObjPozycja As CGlobalImpExpDokKsPozycja
            For Each vObjPozycja In Pozycje
                ' A line's IsOk needs NazwaKonta, so FillNazwyKont must have run before this
                ' check.
                If vObjPozycja.IsOk = False Then Return False
            Next
            Dim vLngPozycjaIndex As Integer = 1
            Dim vLngPozycjaCount As Integer = Pozycje.Count
            ' The first line fixes the side: if it has a Wn amount, every later line must have Wn
            ' 0, and the other way round for Ma. With Wn 100, Ma 60, Ma 40 this passes; a second
            ' Wn line fails it.
            For vLngPozycjaIndex = 2 To vLngPozycjaCount
                If CType(Pozycje(1), CGlobalImpExpDokKsPozycja).KwotaWn <> 0 Then
                    If CType(Pozycje(vLngPozycjaIndex), CGlobalImpExpDokKsPozycja).KwotaWn <> 0 Then Return False
                ElseIf CType(Pozycje(1), CGlobalImpExpDokKsPozycja).KwotaMa <> 0 Then
                    If CType(Pozycje(vLngPozycjaIndex), CGlobalImpExpDokKsPozycja).KwotaMa <> 0 Then Return False
                Else
                    Return False
                End If
            Next
            Return True
        End Function

        Public ReadOnly Property IsOk() As Boolean
            Get
                ' Cached after the first read, as with ImpIsOk above; ImpLoad reads it only after
                ' FillNazwyKont.
                If Not mvarImpChecked Then
                    mvarImpIsOk = ImpCheck()
                    mvarImpChecked = True
                End If
                Return mvarImpIsOk
            End Get
        End Property

        ''' <summary>
        ''' Sum of the Wn amounts of all lines; 0 when there are no lines.
        ''' </summary>
        Public Function RazemWrWn() As Decimal
            Dim vDecResult As Decimal = 0
            Dim vObjPozycja As CGlobalImpExpDokKsPozycja
            For Each vObjPozycja In Pozycje
                vDecResult += vObjPozycja.KwotaWn
            Next
            Return vDecResult
        End Function

        Public Function RazemWrMa() As Decimal
            Dim vDecResult As Decimal = 0
            Dim vObjPozycja As CGlobalImpExpDokKsPozycja
            For Each vObjPozycja In Pozycje
                vDecResult += vObjPozycja.KwotaMa
            Next
            Return vDecResult
        End Function

        ''' <summary>
        ''' Writes the header as one N row of 12 fields in eFields order, dates as yyyy-MM-dd and
        ''' amounts with two decimals, then appends one P row per line.
        ''' </summary>
        Public Function ExpCreateFileRows() As String
            Dim vStrResult As String = ""
            Dim vObjPozycja As CGlobalImpExpDokKsPozycja = Nothing
            vStrResult &= Typ & ";"
            vStrResult &= PrepareNip(NipNabywca) & ";"
            vStrResult &= PrepareTekst(SymbolRejestru) & ";"
            vStrResult &= PrepareTekst(NrDokumentu) & ";"
            vStrResult &= Format(DataDokumentu, "yyyy-MM-dd") & ";"
            vStrResult &= Format(DataZdarzenia, "yyyy-MM-dd") & ";"
            vStrResult &= Format(TerminPlatnosci, "yyyy-MM-dd") & ";"
            vStrResult &= PrepareTekst(Tresc) & ";"
            vStrResult &= Trim(NrKontaWn) & ";"
            vStrResult &= Format(KwotaWn, "0.00") & ";"
            vStrResult &= Trim(NrKontaMa) & ";"
            vStrResult &= Format(KwotaMa, "0.00")
            ' vbNewLine ends every row, the last one included, so documents can be written one
            ' after another with no separator.
            vStrResult &= vbNewLine
            For Each vObjPozycja In Pozycje
                vStrResult &= vObjPozycja.CreateFileRow()
            Next
            Return vStrResult
        End Function

        ''' <summary>
        ''' Creates a line, adds it to Pozycje and returns it so the caller can set more fields.
        ''' </summary>
        Public Function AddPozycja(ByVal lStrOpis As String, ByVal lStrNrKonta As String, ByVal lDecKwotaWn As Decimal, ByVal lDecKwotaMa As Decimal) As CGlobalImpExpDokKsPozycja
            Dim vObjPozycja As CGlobalImpExpDokKsPozycja = Nothing
            vObjPozycja = New CGlobalImpExpDokKsPozycja(lStrOpis, lStrNrKonta, lDecKwotaWn, lDecKwotaMa)
            Pozycje.Add(vObjPozycja)
            Return vObjPozycja
        End Function

        ''' <summary>
        ''' Account numbers of all lines in line order, duplicates kept; ImpFillFromFileRow turns
        ''' the header accounts into lines, so they are included.
        ''' </summary>
        Public Function GetKonta() As Collection
            Dim vObjCollResult As New Collection
            Dim vObjPozycja As CGlobalImpExpDokKsPozycja
            For Each vObjPozycja In Pozycje
                vObjCollResult.Add(vObjPozycja.NrKonta)
            Next
            Return vObjCollResult
        End Function

        ''' <summary>
        ''' Fills the header from an N row and, from the header accounts and amounts, adds the lines
        ''' that the P rows would otherwise carry. Any failure in conversion is caught and returned
        ''' as a failed CRet with the exception text.
        ''' </summary>
        Public Function ImpFillFromFileRow(ByVal lObjRow As CGlobalImpExpRow) As CRet
            Dim vObjRet As New CRet
            SrcFileRow = lObjRow
            ' Expects the row to have passed ImpChkSrcFileRow; a row with fewer fields throws on
            ' indexing and ends in the Catch below.
            Dim vArrFields As String() = Split(lObjRow.SrcFileRow, ";")
            Try
                Typ = vArrFields(0)
                NipNabywca = vArrFields(1)
                SymbolRejestru = vArrFields(2)
                NrDokumentu = vArrFields(3)
                DataDokumentu = CDate(vArrFields(4))
                DataZdarzenia = CDate(vArrFields(5))
                TerminPlatnosci = CDate(vArrFields(6))
                Tresc = vArrFields(7)
                NrKontaWn = vArrFields(8)
                ' The file keeps each account before its amount, so field 10 is the Ma account and
                ' 11 its amount, while 9 is the Wn amount.
                NrKontaMa = vArrFields(10)
                KwotaWn = PVToDecimal(vArrFields(9), 2)
                KwotaMa = PVToDecimal(vArrFields(11), 2)
                ' Both sides filled gives two lines, Ma first and then Wn. And binds tighter than
                ' Or, so both amounts non-zero or both accounts present is enough, e.g. Wn account
                ' "40101" with 100 and Ma account "20101" with 100 give two lines.
                If KwotaWn <> 0 And KwotaMa <> 0 Or NrKontaWn <> "" And NrKontaMa <> "" Then
                    AddPozycja(Tresc, NrKontaMa, 0, KwotaMa)
                    AddPozycja(Tresc, NrKontaWn, KwotaWn, 0)
                ElseIf NrKontaMa <> "" And KwotaMa <> 0 Then
                    AddPozycja(Tresc, NrKontaMa, 0, KwotaMa)
                ElseIf NrKontaWn <> "" And KwotaWn <> 0 Then
                    AddPozycja(Tresc, NrKontaWn, KwotaWn, 0)
                End If
            Catch ex As Exception
                ' Fields set before the failing one keep their new values; only the returned CRet
                ' reports the error.
                vObjRet = New CRet(False, ex.Message)
            End Try
            Return vObjRet
        End Function

        ''' <summary>
        ''' Copies names from the accounts in Konta into the lines. With no ledger, GetKonto
        ''' swallows the failed lookup and returns Nothing, so the lines keep an empty NazwaKonta.
        ''' </summary>
        Public Sub FillNazwyKont(ByVal lObjImpExp As CGlobalImpExp)
            Dim vObjKonto As CGlobalImpExpKonto
            Dim vObjPozycja As CGlobalImpExpDokKsPozycja
            For Each vObjPozycja In Pozycje
                vObjKonto = lObjImpExp.GetKonto(Ewidencja, vObjPozycja.NrKonta)
                If Not IsNothing(vObjKonto) Then vObjPozycja.NazwaKonta = vObjKonto.Nazwa
            Next
        End Sub

        ''' <summary>
        ''' Checks the text of an N row without creating a document, giving one Blad item per bad
        ''' field with the source row number.
        ''' </summary>
        Public Shared Function ImpChkSrcFileRow(ByVal lObjRow As CGlobalImpExpRow) As CRet
            Dim vObjRet As New CRet
            Dim vArrFields As String() = Split(lObjRow.SrcFileRow, ";")
            ' Fewer than 12 fields returns at once, since the checks below index up to field 11;
            ' extra fields are allowed.
            If vArrFields.GetLength(0) < V_FIELDS_COUNT Then
                vObjRet = New CRet(False, "Niezgodna ilość pól w wierszu nr " & lObjRow.Nr & ". Oczekiwano " & V_FIELDS_COUNT & ".")
                Return vObjRet
            End If
            If vArrFields(0) <> "N" Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Błędne pole: Typ wiersza. Oczekiwano wartości: N")
            ' The NIP must be exactly 10 characters and numeric, so a NIP with dashes or spaces
            ' fails here even though export strips them.
            If Not Len(vArrFields(1)) = 10 Or Not IsNumeric(vArrFields(1)) Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Błędne pole " & 2 & ": nip nabywcy.")
            ' The register symbol must be non-blank and at most 3 characters long, counted before
            ' trimming.
            If Trim(vArrFields(2)) = "" Or Len(vArrFields(2)) > 3 Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Błędny symbol rejestru dokumentów.")
            If Trim(vArrFields(3)) = "" Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Błędny numer dokumentu.")
            If Not IsDate(vArrFields(4)) Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Błędna data dokumentu.")
            If Not IsDate(vArrFields(5)) Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Błędna data zdarzenia.")
            If Not IsDate(vArrFields(6)) Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Błędny termin płatności.")
            If Trim(vArrFields(7)) = "" Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Brak treści dokumentu.")
            If Trim(vArrFields(8)) = "" And Trim(vArrFields(10)) = "" Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Brak konta WN lub konta MA.")
            ' An account, when present, must have at least 5 characters after trimming; the test
            ' for presence uses the untrimmed field.
            If vArrFields(8) <> "" And Len(Trim(vArrFields(8))) < 5 Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Zły format konta WN.")
            If vArrFields(10) <> "" And Len(Trim(vArrFields(10))) < 5 Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Zły format konta MA.")
            ' Both amount fields must be numeric even when their account is empty, so an empty
            ' side needs "0" rather than nothing.
            If Not IsNumeric(Trim(vArrFields(9))) Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Brak kwoty WN lub format kwoty nie jest poprawny.")
            If Not IsNumeric(Trim(vArrFields(11))) Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Brak kwoty MA lub format kwoty nie jest poprawny.")
            If vObjRet.InfoItems.Count > 0 Then
                vObjRet.BResult = False
                ' Item 0 of the CRet gets a summary naming the row; AddChkInfoListItemError shows
                ' it before the field errors.
                vObjRet(0) = "Błędny wiersz nr " & lObjRow.Nr
            End If
            Return vObjRet
        End Function

        ''' <summary>
        ''' Column positions of an N row, the order that ExpCreateFileRows writes and
        ''' ImpFillFromFileRow reads.
        ''' </summary>
        Public Enum eFields
            Typ = 0
            NipNabywca
            SymbolRejestru
            NrDokumentu
            DataDokumentu
            DataZdarzenia
            TerminPlatnosci
            Tresc
            NrKontaWn
            KwotaWn
            NrKontaMa
            KwotaMa
        End Enum

        ''' <summary>
        ''' One posting line of a document, matching a P row of 5 fields: type, description,
        ''' account, Wn amount and Ma amount.
        ''' </summary>
        Public Class CGlobalImpExpDokKsPozycja
            Private Const V_FIELDS_COUNT As Integer = 5

            Public Enum eFields
                Typ = 0
                Opis
                NrKonta
                KwotaWn
                KwotaMa
            End Enum

            ''' <summary>
            ''' Row type marker; only "P" passes the checks.
            ''' </summary>
            Public Typ As String = "P"
            Public Opis As String = ""
            Public NrKonta As String = ""
            Public KwotaWn As Decimal = 0
            Public KwotaMa As Decimal = 0
            Public SrcFileRow As CGlobalImpExpRow
            ''' <summary>
            ''' Not in the file; filled by FillNazwyKont from Konta, and Check rejects an empty
            ''' value.
            ''' </summary>
            Public NazwaKonta As String = ""

            Private mvarChecked As Boolean = False
            Private mvarIsOk As Boolean = False

            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal lStrOpis As String, ByVal lStrNrKonta As String, ByVal lDecKwotaWn As Decimal, ByVal lDecKwotaMa As Decimal)
                Me.New()
                Opis = lStrOpis
                NrKonta = lStrNrKonta
                KwotaWn = lDecKwotaWn
                KwotaMa = lDecKwotaMa
            End Sub

            Private Function PrepareTekst(ByVal lStrTekst As String) As String
                Dim vStrResult As String = lStrTekst
                vStrResult = vStrResult.Replace(";", "")
                Return vStrResult
            End Function

            ''' <summary>
            ''' Writes the line as a P row with the semicolons taken out of the description, the
            ''' account trimmed and amounts with two decimals.
            ''' </summary>
            Public Function CreateFileRow() As String
                Dim vStrResult As String = ""
                vStrResult &= Typ & ";"
                vStrResult &= PrepareTekst(Opis) & ";"
                vStrResult &= Trim(NrKonta) & ";"
                vStrResult &= Format(KwotaWn, "0.00") & ";"
                vStrResult &= Format(KwotaMa, "0.00")
                vStrResult &= vbNewLine
                Return vStrResult
            End Function

            ''' <summary>
            ''' Export-side check, adding Blad items to the caller's CRet; BResult goes False if
            ''' that CRet holds any item at all.
            ''' </summary>
            Public Sub ExpCheck(ByRef lObjRet As CRet)
                If Typ = "P" = False Then lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Błędne pole: typ wiersza. Oczekiwano wartości: P"))
                If Opis = "" Then lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Brak treści w polu opis."))
                If Len(NrKonta) < 5 Then lObjRet.InfoItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, "Zła wartość w polu NrKonta. Pozycja: " & Opis))
                If lObjRet.InfoItems.Count > 0 Then lObjRet.BResult = False
            End Sub

            ''' <summary>
            ''' Needs type P, a description, an account name, an account of at least 5 characters,
            ''' and exactly one of the two amounts non-zero.
            ''' </summary>
            Private Function Check() As Boolean
                If Typ = "P" = False Then
                    Return False
                ElseIf Opis = "" Then
                    Return False
                ElseIf NazwaKonta = "" Then
                    Return False
                ElseIf Len(NrKonta) < 5 Then
                    Return False
                ElseIf KwotaWn <> 0 And KwotaMa <> 0 Then
                    Return False
                ElseIf KwotaWn = 0 And KwotaMa = 0 Then
                    Return False
                Else
                    Return True
                End If
            End Function

            Public ReadOnly Property IsOk() As Boolean
                Get
                    ' Computed once and cached, so NazwaKonta must already be set when IsOk is
                    ' first read.
                    If mvarChecked = False Then
                        mvarIsOk = Check()
                        mvarChecked = True
                    End If
                    Return mvarIsOk
                End Get
            End Property

            ''' <summary>
            ''' Checks the text of a P row the way the N-row check does, but does not put a summary
            ''' in item 0.
            ''' </summary>
            Public Shared Function ImpChkSrcFileRow(ByVal lObjRow As CGlobalImpExpRow) As CRet
                Dim vObjRet As New CRet
                Dim vArrFields As String() = Split(lObjRow.SrcFileRow, ";")
                If vArrFields.GetLength(0) < V_FIELDS_COUNT Then
                    vObjRet = New CRet(False, "Niezgodna ilość pól w wierszu " & lObjRow.Nr & ". Oczekiwano " & V_FIELDS_COUNT)
                    Return vObjRet
                End If
                If vArrFields(0) <> "P" Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Błędne pole: Typ wiersza. Oczekiwano wartości: P")
                If Trim(vArrFields(1)) = "" Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Brak treści w polu: Opis.")
                ' Unlike the N row, the account here is required, with at least 5 characters after
                ' trimming.
                If Len(Trim(vArrFields(2))) < 5 Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Brak numeru konta.")
                If Not IsNumeric(Trim(vArrFields(3))) Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Brak kwoty WN lub format kwoty nie jest poprawny.")
                If Not IsNumeric(Trim(vArrFields(4))) Then vObjRet.AddInfoItemBlad("Wiersz: " & lObjRow.Nr & ": Brak kwoty MA lub format kwoty nie jest poprawny.")
                If vObjRet.InfoItems.Count > 0 Then vObjRet.BResult = False
                Return vObjRet
            End Function

            ''' <summary>
            ''' Fills the line from a P row; a failed conversion is returned as a failed CRet and
            ''' fields already set keep their values.
            ''' </summary>
            Public Function ImpFillFromFileRow(ByVal lObjRow As CGlobalImpExpRow) As CRet
                Dim vObjRet As New CRet
                SrcFileRow = lObjRow
                Try
                    ' Split sits inside the Try, so a row with fewer than 5 fields also ends in
                    ' the Catch.
                    Dim vArrFields As String() = Split(SrcFileRow.SrcFileRow, ";")
                    Typ = vArrFields(0)
                    Opis = vArrFields(1)
                    NrKonta = vArrFields(2)
                    KwotaWn = PVToDecimal(vArrFields(3), 2)
                    KwotaMa = PVToDecimal(vArrFields(4), 2)
                Catch ex As Exception
                    vObjRet = New CRet(False, ex.Message)
                End Try
                Return vObjRet
            End Function
        End Class

        Public Sub New()
        End Sub


    End Class

    ''' <summary>
    ''' One non-empty line of the loaded file; Nr is the physical line number, counting blank lines
    ''' too, so messages point at the right line.
    ''' </summary>
    Public Class CGlobalImpExpRow
        Public Nr As Integer = Nothing
        Public SrcFileRow As String

        Public Sub New(ByVal lIntNr As Integer, ByVal lStrSrcFileRow As String)
            MyBase.New()
            Nr = lIntNr
            SrcFileRow = lStrSrcFileRow
        End Sub
    End Class

    ''' <summary>
    ''' Set True only after the whole file has been read without an exception, and reset with
    ''' FileName on failure.
    ''' </summary>
    Public IsFileLoaded As Boolean = False
    Public FileName As String = ""

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Progress of ImpLoad and ImpFillEKRO; each call made in this class passes 0 percent, so only
    ''' the title and description change.
    ''' </summary>
    Public Event Progress(ByVal lIntPercent As Integer, ByVal lStrTytul As String, ByVal lStrOpis As String)

    Public Sub OnProgress(ByVal lIntPercent As Integer, ByVal lStrTytul As String, ByVal lStrOpis As String)
        RaiseEvent Progress(lIntPercent, lStrTytul, lStrOpis)
    End Sub

    Public Sub AddChkInfoListItemError(ByVal lStrOpis As String)
        ChkInfoListItems.Add(New CInfoListItem(CInfoListItem.eInfoType.Blad, lStrOpis))
    End Sub

    ''' <summary>
    ''' Copies a failed CRet into ChkInfoListItems: its item 0 first if not empty, then each info
    ''' item; a successful CRet adds nothing.
    ''' </summary>
    Public Sub AddChkInfoListItemError(ByVal lObjRet As CRet)
        If lObjRet.BResult = False Then
            If lObjRet(0) <> "" Then AddChkInfoListItemError(lObjRet(0))
            Dim vObjInfoItem As CInfoListItem
            For Each vObjInfoItem In lObjRet.InfoItems
                AddChkInfoListItemError(vObjInfoItem.Opis)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Appends a message of the given type to InfoListKsieguj.
    ''' </summary>
    Public Sub AddInfoListKsieguj(ByVal lTyp As CInfoListItem.eInfoType, ByVal lStrMessage As String)
        InfoListKsieguj.Add(New CInfoListItem(lTyp, lStrMessage))
    End Sub

    ''' <summary>
    ''' Runs the whole import. When reading fails it returns the read error and does nothing else;
    ''' otherwise every step runs even when an earlier one has reported errors.
    ''' </summary>
    Public Function ImpLoad(ByVal lStrPathAndFileName As String) As CRet
        Dim vObjRet As CRet = New CRet
        Dim vObjGlobalChanges As New CGlobalChanges
        OnProgress(0, "Plik", "Wczytywanie pliku")
        vObjRet = ImpLoadFromFile(lStrPathAndFileName)
        If vObjRet.BResult = True Then
            OnProgress(0, "Przetwarzanie pliku", "Wstępne tworzenie dokumentów")
            ' Its result is held back and only used at the end, so the ledger and account steps
            ' still run for the documents that could be built.
            Dim vObjRetDoks As CRet = ImpCreateDoksFromRows()
            OnProgress(0, "Przetwarzanie pliku", "Wstępna analiza dokumentów")
            ' This result is replaced by the next step's result; the errors it finds reach the
            ' user through ChkInfoListItems.
            vObjRet = ImpFillEKRO()
            OnProgress(0, "Przetwarzanie pliku", "Analiza ewidencji")
            ' The whole object goes to CGlobalChanges with the current user's name and password;
            ' its CRet is the one returned unless it is a success.
            vObjRet = vObjGlobalChanges.GlobalImpExpChk(Me, ObjApp.CurrentUser.Nazwa, ObjApp.CurrentUser.Haslo)
            OnProgress(0, "Przetwarzanie pliku", "Analiza kont")
            Dim vObjDok As CGlobalImpExpDokKs
            ' Account names must be filled before ImpCheckDokumenty, since IsOk needs NazwaKonta
            ' and caches its first answer.
            For Each vObjDok In Dokumenty
                vObjDok.FillNazwyKont(Me)
            Next
            OnProgress(0, "Przetwarzanie pliku", "Analiza dokumentów")
            Dim vObjRetChk As CRet = ImpCheckDokumenty()
            ' When the CGlobalChanges check succeeded, a document-building error takes its place,
            ' and after that a document-check error.
            If vObjRet.BResult And Not vObjRetDoks.BResult Then vObjRet = vObjRetDoks
            If vObjRet.BResult And Not vObjRetChk.BResult Then vObjRet = vObjRetChk
        End If
        Return vObjRet
    End Function

    ''' <summary>
    ''' Reads the file line by line into Rows, skipping empty lines; on any exception it clears
    ''' FileName, resets IsFileLoaded and records the message.
    ''' </summary>
    Private Function ImpLoadFromFile(ByVal lStrPathAndFileName As String) As CRet
        Dim vObjRet As New CRet

        Dim vObjStreamReader As System.IO.StreamReader
        Dim vStrLine As String = ""
        ' Counts every line read, blank ones too, so Nr matches the line number in the file.
        Dim vIntCount As Integer = 0

        Try
            vObjStreamReader = System.IO.File.OpenText(lStrPathAndFileName)
            ' Peek returns -1 at the end of the stream, which ends the loop.
            Do While vObjStreamReader.Peek() >= 0
                vIntCount += 1
                vStrLine = vObjStreamReader.ReadLine()
                If vStrLine <> "" Then
                    Rows.Add(New CGlobalImpExpRow(vIntCount, vStrLine))
                End If
            Loop
            vObjStreamReader.Close()
            IsFileLoaded = True
            FileName = lStrPathAndFileName
        Catch ex As Exception
            vObjRet = New CRet(False, ex.Message)
            IsFileLoaded = False
            FileName = ""
            AddChkInfoListItemError(ex.Message)
        End Try
        Return vObjRet
    End Function

    ''' <summary>
    ''' Walks Rows once by index: an N row starts a document and takes in every P row right after
    ''' it; any other row at that point is an error. Bad rows are reported and skipped, and the
    ''' returned CRet keeps the last error set.
    ''' </summary>
    Private Function ImpCreateDoksFromRows() As CRet
        Dim vObjRet As New CRet
        Dim vObjRet2 As New CRet
        Dim vObjImpExpRow As CGlobalImpExpRow
        Dim vObjDok As CGlobalImpExpDokKs
        Dim vObjPoz As CGlobalImpExpDokKs.CGlobalImpExpDokKsPozycja
        Dim vIndex As Integer = 1
        Do While vIndex <= Rows.Count
            vObjImpExpRow = CType(Rows(vIndex), CGlobalImpExpRow)
            ' Only the first character decides the row type here; ImpChkSrcFileRow then checks the
            ' whole field.
            If Left(vObjImpExpRow.SrcFileRow, 1) = "N" Then
                vObjRet2 = CGlobalImpExpDokKs.ImpChkSrcFileRow(vObjImpExpRow)
                If vObjRet2.BResult Then
                    vObjDok = New CGlobalImpExpDokKs
                    ' The check just passed guarantees enough fields, so the fill should not fail
                    ' on indexing.
                    vObjDok.ImpFillFromFileRow(vObjImpExpRow)
                    vIndex += 1
                    Do While vIndex <= Rows.Count
                        ' The first row not starting with "P" ends the document and is handled by
                        ' the outer loop.
                        If Left(CType(Rows(vIndex), CGlobalImpExpRow).SrcFileRow, 1) <> "P" Then Exit Do
                        vObjImpExpRow = CType(Rows(vIndex), CGlobalImpExpRow)
                        vObjRet2 = CGlobalImpExpDokKs.CGlobalImpExpDokKsPozycja.ImpChkSrcFileRow(vObjImpExpRow)
                        If vObjRet2.BResult Then
                            vObjPoz = New CGlobalImpExpDokKs.CGlobalImpExpDokKsPozycja
                            vObjPoz.ImpFillFromFileRow(vObjImpExpRow)
                            vObjDok.Pozycje.Add(vObjPoz)
                        Else
                            ' A bad P row is reported and skipped, but the document is still added
                            ' with its other lines; ImpCheck later catches the unbalanced result.
                            AddChkInfoListItemError(vObjRet2)
                            vObjRet = New CRet(False, "Błąd tworzenia pozycji dokumentu.")
                        End If
                        vIndex += 1
                    Loop
                    Dokumenty.Add(vObjDok)
                Else
                    ' A bad N row is skipped, and its P rows then fall into the "expected N"
                    ' branch one by one.
                    vIndex += 1
                    vObjRet = New CRet(False, "Błąd tworzenia pozycji dokumentu.")
                    AddChkInfoListItemError(vObjRet2)
                End If
            Else
                ' A P row with no valid N row before it, or a row of any other type, is reported
                ' by its line number.
                vIndex += 1
                vObjRet = New CRet(False, "Wiersz " & vObjImpExpRow.Nr & ". Oczekiwano wiersza typu N.")
                AddChkInfoListItemError(vObjRet(0))
            End If
        Loop
        Return vObjRet
    End Function

    ''' <summary>
    ''' Reads IsOk of every document, so every document gets its cached result, and returns a single
    ''' failure if any document is wrong.
    ''' </summary>
    Private Function ImpCheckDokumenty() As CRet
        Dim vObjDok As CGlobalImpExpDokKs
        Dim vObjRet As New CRet
        Dim vBlnImpDoksIsOk As Boolean = True
        For Each vObjDok In Dokumenty
            If Not vObjDok.IsOk Then vBlnImpDoksIsOk = False
        Next
        If Not vBlnImpDoksIsOk Then
            vObjRet = New CRet(False, "W dokumentach są błędy!")
            AddChkInfoListItemError("W dokumentach wystąpiły błędy!")
        End If
        Return vObjRet
    End Function

    ''' <summary>
    ''' For each document finds the license owner's ledger by the buyer NIP, checks that it has a
    ''' period for the document year, then registers a local ledger copy and the accounts, register
    ''' and month period the document uses. A document without a match keeps Ewidencja Nothing, so
    ''' its ImpCheck returns False.
    ''' </summary>
    Private Function ImpFillEKRO() As CRet
        Dim vObjRet As New CRet
        Dim vObjDok As CGlobalImpExpDokKs
        Dim vObjEwidencja As CEwidencja
        Dim vStrNrKonta As String = ""
        For Each vObjDok In Dokumenty
            OnProgress(0, "Przetwarzanie pliku", "Wstępna analiza dokumentu " & vObjDok.NrDokumentu)
            'szuka ewidencji dla NIP i rok
            vObjEwidencja = ObjApp.LicenseOwner.Ewidencje.ItemByNip(vObjDok.NipNabywca)
            If Not IsNothing(vObjEwidencja) Then
                ' The ledger must have periods for the document's year; a NIP match alone is not
                ' enough.
                If Not IsNothing(vObjEwidencja.Okresy.ItemByRok(vObjDok.Rok)) Then
                    ' AddEwidencja returns the copy already stored for the same NIP, symbol and
                    ' year, so documents of one ledger and year share a single object.
                    vObjDok.Ewidencja = AddEwidencja(vObjDok.NipNabywca, vObjEwidencja.Symbol, vObjDok.Rok,
                                                  vObjEwidencja.Nazwa & ", " & vObjEwidencja.Ulica)
                    ' Accounts are created with an empty name; repeated numbers in the same ledger
                    ' and year reuse the stored object.
                    For Each vStrNrKonta In vObjDok.GetKonta()
                        AddKonto(vObjDok.Ewidencja, vStrNrKonta, "")
                    Next
                    AddRejestr(vObjDok.Ewidencja, vObjDok.SymbolRejestru, "")
                    AddOkres(vObjDok.Ewidencja, vObjDok.RokMiesiac, "")
                Else
                    ' The same message goes both to the returned CRet and to ChkInfoListItems.
                    vObjRet.AddInfoItemBlad("Brak okresu " & vObjDok.Rok & " w ewidencji " & vObjEwidencja.Nazwa & ", NIP " & vObjDok.NipNabywca & ".")
                    AddChkInfoListItemError("Brak okresu " & vObjDok.Rok & " w ewidencji " & vObjEwidencja.Nazwa & ", NIP " & vObjDok.NipNabywca & ".")
                End If
            Else
                vObjRet.AddInfoItemBlad("Brak ewidencji dla NIP: " & vObjDok.NipNabywca)
                AddChkInfoListItemError("Brak ewidencji dla NIP: " & vObjDok.NipNabywca)
            End If
        Next
        Return vObjRet
    End Function

    ''' <summary>
    ''' Hands this object and the current user's name and password to CGlobalChanges and returns its
    ''' result unchanged.
    ''' </summary>
    Public Function ImpKsiegujDokumenty() As CRet
        Dim vObjRet As CRet = New CRet
        Dim vObjGlobalChanges As New CGlobalChanges
        vObjRet = vObjGlobalChanges.GlobalImpExpKsiegujDokumenty(Me, ObjApp.CurrentUser.Nazwa, ObjApp.CurrentUser.Haslo)
        Return vObjRet
    End Function

    ''' <summary>
    ''' File.Create makes an empty file, replacing any existing one, and is closed at once so
    ''' AppendText can open it again; each document's rows are then written in Dokumenty order.
    ''' </summary>
    Public Overloads Function ExpSaveToFile(ByVal lStrPathAndFileName As String) As CRet
        Dim vObjRet As New CRet
        Dim vObjFileStream As System.IO.FileStream
        Dim vObjStreamWriter As System.IO.StreamWriter
        Dim vObjImpExpDokKs As CGlobalImpExpDokKs = Nothing
        Try
            vObjFileStream = System.IO.File.Create(lStrPathAndFileName)
            vObjFileStream.Close()
            vObjStreamWriter = System.IO.File.AppendText(lStrPathAndFileName)
            For Each vObjImpExpDokKs In Dokumenty
                vObjStreamWriter.Write(vObjImpExpDokKs.ExpCreateFileRows())
            Next
            vObjStreamWriter.Flush()
            vObjStreamWriter.Close()
        Catch ex As Exception
            vObjRet = New CRet(False, ex.Message)
        End Try
        Return vObjRet
    End Function

    ''' <summary>
    ''' Converts each rent document and adds the ones that pass ExpCheck to Dokumenty; a failed one
    ''' adds a line naming its number plus its check items, while the rest are still processed.
    ''' </summary>
    Public Function ExpAddDokumentyFromDokCzList(ByVal lObjColl As Collection) As CRet
        Dim vObjRet As New CRet
        Dim vObjRet2 As CRet
        Dim vObjDok As CDokumentCzynszowy
        For Each vObjDok In lObjColl
            vObjRet2 = ExpAddDokumentFromDokCz(vObjDok)
            If vObjRet2.BResult = False Then
                vObjRet.BResult = False
                vObjRet.AddInfoItem(CInfoListItem.eInfoType.Blad, "Błąd. Dokument nr: " & vObjDok.NrDokumentu)
                vObjRet.AppendInfoItems(vObjRet2.InfoItems)
            End If
        Next
        Return vObjRet
    End Function

    ''' <summary>
    ''' Builds the export document, runs ExpCheck on a fresh CRet, and adds the document to
    ''' Dokumenty only when no check item was raised.
    ''' </summary>
    Private Function ExpAddDokumentFromDokCz(ByVal lObjDokCz As CDokumentCzynszowy) As CRet
        Dim vObjRet As New CRet
        Dim vObjDok As CGlobalImpExpDokKs = Nothing
        vObjDok = ExpCreateFromDokCz(lObjDokCz)
        vObjDok.ExpCheck(vObjRet)

        If vObjRet.BResult Then
            Dokumenty.Add(vObjDok)
        End If
        Return vObjRet
    End Function

    ''' <summary>
    ''' Books the gross total on the Ma side to the account from ObjApp.Config and the Wn side to
    ''' the accounts of the rent items.
    ''' </summary>
    Private Function ExpCreateFromDokCz(ByVal lObjDokCz As CDokumentCzynszowy) As CGlobalImpExpDokKs
        Dim vObjDok As New CGlobalImpExpDokKs
        Dim vObjPoz As CPozycjaDokumentuCzynszowego = Nothing
        vObjDok.NipNabywca = lObjDokCz.Platnik.Nip
        vObjDok.SymbolRejestru = lObjDokCz.TypDokumentu.SymbolRejestruEksport
        vObjDok.NrDokumentu = lObjDokCz.NrDokumentu
        vObjDok.DataDokumentu = lObjDokCz.DataDokumentu
        vObjDok.DataZdarzenia = lObjDokCz.DataZdarzenia
        vObjDok.TerminPlatnosci = lObjDokCz.TerminPlatnosci
        vObjDok.Tresc = lObjDokCz.Tresc
        vObjDok.NrKontaMa = ObjApp.Config.NrKonta2XXEksport
        vObjDok.KwotaMa = lObjDokCz.WrBrutto
        ' With more than one item or any VAT, the header Wn stays empty and the Wn side goes into
        ' lines; one VAT-free item books directly in the header instead.
        If lObjDokCz.Pozycje.Count > 1 Or lObjDokCz.WrVat <> 0 Then
            For Each vObjPoz In lObjDokCz.Pozycje
                ' An item without VAT gives one line for its gross value.
                If vObjPoz.WrVat = 0 Then
                    vObjDok.AddPozycja(vObjPoz.Skladnik.Nazwa, vObjPoz.Skladnik.NrKonta4XXEksport, vObjPoz.WrBrutto, 0)
                Else
                    ' An item with VAT gives two Wn lines, net to the item's revenue account and
                    ' VAT to its VAT account, so each item's lines add up to its gross value.
                    vObjDok.AddPozycja(vObjPoz.Skladnik.Nazwa, vObjPoz.Skladnik.NrKonta4XXEksport, vObjPoz.WrNetto, 0)
                    vObjDok.AddPozycja(vObjPoz.Skladnik.Nazwa, vObjPoz.Skladnik.NrKontaVatEksport, vObjPoz.WrVat, 0)
                End If
            Next
        Else
            ' The single-item case leaves Pozycje empty, and ImpFillFromFileRow creates the lines
            ' again when the file is read back.
            vObjDok.NrKontaWn = CType(lObjDokCz.Pozycje(0), CPozycjaDokumentuCzynszowego).Skladnik.NrKonta4XXEksport
            vObjDok.KwotaWn = lObjDokCz.WrBrutto
        End If
        Return vObjDok
    End Function

    ''' <summary>
    ''' Record of one booked document: ledger, document date and number, and the booking number
    ''' given to it.
    ''' </summary>
    Public Class GlobalImpExpZaksiegowanyDokument
        Public Ewidencja As CGlobalImpExpEwidencja = Nothing
        Public DataDokumentu As Date = Now
        Public NrDokumentu As String = ""
        Public NrKsiegowy As String = ""

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal lObjEwidencja As CGlobalImpExpEwidencja,
                       ByVal lDataDokumentu As Date,
                       ByVal lNrDokumentu As String,
                       ByVal lNrKsiegowy As String)
            MyBase.New()
            Ewidencja = lObjEwidencja
            DataDokumentu = lDataDokumentu
            NrDokumentu = lNrDokumentu
            NrKsiegowy = lNrKsiegowy
        End Sub
    End Class

    ''' <summary>
    ''' Filled only through AddZaksiegowanyDokument, one entry per call, duplicates kept.
    ''' </summary>
    Public ZaksiegowaneDokumenty As New Collection

    Public Sub AddZaksiegowanyDokument(ByVal lObjEwidencja As CGlobalImpExpEwidencja, lDataDokumentu As Date, ByVal lNrDokumentu As String, lNrKsiegowy As String)
        Dim vObjDok As New GlobalImpExpZaksiegowanyDokument(lObjEwidencja, lDataDokumentu, lNrDokumentu, lNrKsiegowy)
        ZaksiegowaneDokumenty.Add(vObjDok)
    End Sub

    ''' <summary>
    ''' Returns the stored account for this ledger, year and number, or creates and stores it with
    ''' the given name; the name of an existing account is not changed.
    ''' </summary>
    Public Function AddKonto(ByVal lObjEwidencja As CGlobalImpExpEwidencja, ByVal lStrNrKonta As String, ByVal lStrNazwa As String) As CGlobalImpExpKonto
        Dim vObjKonto As CGlobalImpExpKonto = GetKonto(lObjEwidencja, lStrNrKonta)
        If IsNothing(vObjKonto) Then
            vObjKonto = New CGlobalImpExpKonto(lObjEwidencja, lStrNrKonta, lStrNazwa)
            ' Keys of a VB Collection are not case-sensitive, so account numbers that differ only
            ' in letter case share one entry.
            Konta.Add(vObjKonto, lObjEwidencja.Symbol & lObjEwidencja.Rok & lStrNrKonta)
        End If
        Return vObjKonto
    End Function

    ''' <summary>
    ''' A missing key makes the Collection throw, and the empty Catch turns that into Nothing; a
    ''' Nothing ledger gives Nothing the same way.
    ''' </summary>
    Public Function GetKonto(ByVal lObjEwidencja As CGlobalImpExpEwidencja, ByVal lStrNrKonta As String) As CGlobalImpExpKonto
        Dim vObjResult As CGlobalImpExpKonto = Nothing
        Try
            vObjResult = CType(Konta(lObjEwidencja.Symbol & lObjEwidencja.Rok & lStrNrKonta), CGlobalImpExpKonto)
        Catch ex As Exception
        End Try
        Return vObjResult
    End Function

    ''' <summary>
    ''' Returns the accounts of the ledger with the same symbol and year, each once, keyed like
    ''' Konta.
    ''' </summary>
    Public Function GetKonta(ByVal lObjEwidencja As CGlobalImpExpEwidencja) As Collection
        Dim vObjCollResult As New Collection
        Dim vObjKonto As CGlobalImpExpKonto
        For Each vObjKonto In Konta
            Try
                ' The lookup in the result throws when the account is not there yet, and the Catch
                ' below adds it; a second account with the same key is found and not added again.
                If vObjKonto.Ewidencja.Symbol = lObjEwidencja.Symbol And vObjKonto.Ewidencja.Rok = lObjEwidencja.Rok Then
                    vObjKonto = CType(vObjCollResult(vObjKonto.Ewidencja.Symbol & vObjKonto.Ewidencja.Rok & vObjKonto.NrKonta), CGlobalImpExpKonto)
                End If
            Catch ex As Exception
                ' Accounts of other ledgers never reach this Catch, because the If above skips the
                ' lookup for them.
                vObjCollResult.Add(vObjKonto, vObjKonto.Ewidencja.Symbol & vObjKonto.Ewidencja.Rok & vObjKonto.NrKonta)
            End Try
        Next
        Return vObjCollResult
    End Function

    ''' <summary>
    ''' Looks up a register by ledger symbol, year and register symbol; a missing key returns
    ''' Nothing.
    ''' </summary>
    Public Function GetRejestr(ByVal lObjEwidencja As CGlobalImpExpEwidencja, ByVal lStrSymbol As String) As CGlobalImpExpRejestr
        Dim vObjResult As CGlobalImpExpRejestr = Nothing
        Try
            vObjResult = CType(Rejestry(lObjEwidencja.Symbol & lObjEwidencja.Rok & lStrSymbol), CGlobalImpExpRejestr)
        Catch ex As Exception
        End Try
        Return vObjResult
    End Function

    ''' <summary>
    ''' Get-or-create for registers, like AddKonto; the name of an existing register is not changed.
    ''' </summary>
    Public Function AddRejestr(ByVal lObjEwidencja As CGlobalImpExpEwidencja, ByVal lStrSymbol As String, ByVal lStrNazwa As String) As CGlobalImpExpRejestr
        Dim vObjRes As CGlobalImpExpRejestr = GetRejestr(lObjEwidencja, lStrSymbol)
        If IsNothing(vObjRes) Then
            vObjRes = New CGlobalImpExpRejestr(lObjEwidencja, lStrSymbol, lStrNazwa)
            Rejestry.Add(vObjRes, lObjEwidencja.Symbol & lObjEwidencja.Rok & lStrSymbol)
        End If
        Return vObjRes
    End Function

    ''' <summary>
    ''' Looks up a period by ledger symbol, year and yyyymm number, e.g. "AB" with 2021 and 202103
    ''' gives the key "AB2021202103".
    ''' </summary>
    Public Function GetOkres(ByVal lObjEwidencja As CGlobalImpExpEwidencja, ByVal lRokMiesiac As Integer) As CGlobalImpExpOkres
        Dim vObjResult As CGlobalImpExpOkres = Nothing
        Try
            vObjResult = CType(Okresy(lObjEwidencja.Symbol & lObjEwidencja.Rok & lRokMiesiac), CGlobalImpExpOkres)
        Catch ex As Exception
        End Try
        Return vObjResult
    End Function

    ''' <summary>
    ''' Get-or-create for periods, like AddKonto; a new period starts with Status Zamkniety and Id
    ''' 0.
    ''' </summary>
    Public Function AddOkres(ByVal lObjEwidencja As CGlobalImpExpEwidencja, ByVal lRokMiesiac As Integer, ByVal lStrNazwa As String) As CGlobalImpExpOkres
        Dim vObjRes As CGlobalImpExpOkres = GetOkres(lObjEwidencja, lRokMiesiac)
        If IsNothing(vObjRes) Then
            vObjRes = New CGlobalImpExpOkres(lObjEwidencja, lRokMiesiac, lStrNazwa)
            Okresy.Add(vObjRes, lObjEwidencja.Symbol & lObjEwidencja.Rok & lRokMiesiac)
        End If
        Return vObjRes
    End Function

    ''' <summary>
    ''' Get-or-create for ledgers keyed by NIP, symbol and year; the name of an existing ledger is
    ''' not changed.
    ''' </summary>
    Private Function AddEwidencja(ByVal lStrNip As String, ByVal lStrSymbol As String, ByVal lRok As Integer, ByVal lStrNazwa As String) As CGlobalImpExpEwidencja
        Dim vObjResult As CGlobalImpExpEwidencja = GetEwidencja(lStrNip, lStrSymbol, lRok)
        If IsNothing(vObjResult) Then
            vObjResult = New CGlobalImpExpEwidencja(lStrNip, lStrSymbol, lRok, lStrNazwa)
            Ewidencje.Add(vObjResult, lStrNip & lStrSymbol & lRok)
        End If
        Return vObjResult
    End Function

    ''' <summary>
    ''' Stores a fresh copy built from the argument's fields, added with no key, and returns that
    ''' copy; if the key lookup finds a ledger, the argument itself is returned.
    ''' </summary>
    Private Function AddEwidencja(ByVal lObjEwidencja As CGlobalImpExpEwidencja) As CGlobalImpExpEwidencja
        If IsNothing(GetEwidencja(lObjEwidencja.Nip, lObjEwidencja.Symbol, lObjEwidencja.Rok)) Then
            lObjEwidencja = New CGlobalImpExpEwidencja(lObjEwidencja.Nip, lObjEwidencja.Symbol, lObjEwidencja.Rok, lObjEwidencja.Nazwa)
            Ewidencje.Add(lObjEwidencja)
        End If
        Return lObjEwidencja
    End Function

    ''' <summary>
    ''' Looks up a ledger by NIP, symbol and year joined; a missing key is swallowed and returns
    ''' Nothing.
    ''' </summary>
    Private Function GetEwidencja(ByVal lStrNip As String, ByVal lStrSymbol As String, ByVal lIntRok As Integer) As CGlobalImpExpEwidencja
        Dim vObjResult As CGlobalImpExpEwidencja = Nothing
        Try
            vObjResult = CType(Ewidencje(lStrNip & lStrSymbol & lIntRok), CGlobalImpExpEwidencja)
        Catch ex As Exception
        End Try
        Return vObjResult
    End Function

End Class
