' Gathers the helpers that connect the application with KSeF. It checks that the external
' communication module and the configuration allow reading or sending, launches that module as a
' separate process for a write task, and turns the module's exit code into text. It also runs
' checks before sending: contractor NIP numbers, unsent documents and the hourly document limit.
' Fa3 invoice XML held by a CDokumentKsef is parsed through CFa3 to fill a dictionary entry, to
' build a summary text of the seller, and to generate an accounting document with its positions
' and entries. KSeF numbers are verified by a CRC-8 over their first 32 characters, and
' CPozycjeVatFa3 with CPozycjaVatFa3 accumulate net and VAT totals per VAT rate.
Imports torlerel.Ksef.Fa3

Public Class CKsefTools

    ' Kod zastosować w programie po wykonaniu modułu
    Public Enum EKsefModuleResultCode
        ''' <summary>
        ''' Values are the exit codes of the external KSeF module process, because
        ''' StartKsefProcesWrite passes the process ExitCode through KsefModuleResultCodeAsText. The
        ''' numbers must therefore stay in step with that module. Codes 10–16 cover parameters,
        ''' configuration and user credentials, 20–24 reading and task handling, and 50 sending.
        ''' </summary>
        Ok = 0

        ParametersError = 10
        OpenConfig = 11
        OpenEwError = 12
        UserNotHaveAccessToKsefLogin = 13
        UserBrakTokena = 14
        UserBrakNazwyCertyfikatuXades = 15
        UserBrakCertyfikatuXades = 16

        NieznanaAkcja = 20
        KsefReadError = 21
        KsefReadNothing = 22
        SaveToDokumentyKsefError = 23
        FillZadanieKsefError = 24

        KsefWriteError = 50

        OtherError = 999
    End Enum

    ''' <summary>
    ''' Selects which configuration switch IsValidKsefConfig checks after the module checks: reading
    ''' uses Config.Ksef, writing uses Config.KsefSend.
    ''' </summary>
    Enum EValidateConfigContext
        KsefRead = 1
        KsefWrite = 2
    End Enum

    ''' <summary>
    ''' Maps a result code to a Polish message with the numeric code appended in brackets. Integer
    ''' exit codes outside the enum fall through to the generic message: 21 gives the
    ''' communication-error text ending in (21), while 7 gives the unknown-problem text ending in
    ''' (7). KsefReadNothing shares that same generic text.
    ''' </summary>
    Public Shared Function KsefModuleResultCodeAsText(lKsefModuleResultCode As EKsefModuleResultCode) As String
        Select Case lKsefModuleResultCode
            Case EKsefModuleResultCode.Ok
                Return "Operacja zakończona powodzeniem."

            Case EKsefModuleResultCode.ParametersError
                Return "Błędne parametry (" & CInt(lKsefModuleResultCode) & ")"

            Case EKsefModuleResultCode.OpenConfig
                Return "Moduł komunikacyjny nie może odczytać konfiguracji (" & CInt(lKsefModuleResultCode) & ")"
            Case EKsefModuleResultCode.OpenEwError
                Return "Moduł komunikacyjny nie może otworzyć ewidencji (" & CInt(lKsefModuleResultCode) & ")"

            Case EKsefModuleResultCode.UserNotHaveAccessToKsefLogin
                Return "Użytkownik ma zablokowaną możliwość logowania do Ksef. Ustawienia->Użytkownicy i uprawnienia:Edycja:Konfigracja Ksef:Sposób autoryzacji (" & CInt(lKsefModuleResultCode) & ")"
            Case EKsefModuleResultCode.UserBrakTokena
                Return "Brak lub niepoprawny token użytkownika. Ustawienia->Użytkownicy i uprawnienia:Edycja:Konfigracja Ksef:Token (" & CInt(lKsefModuleResultCode) & ")"
            Case EKsefModuleResultCode.UserBrakNazwyCertyfikatuXades
                Return "Brak nazwy certyfikatu. Ustawienia->Użytkownicy i uprawnienia:Edycja:Konfigracja Ksef (" & CInt(lKsefModuleResultCode) & ")"
            Case EKsefModuleResultCode.UserBrakCertyfikatuXades
                Return "Brak certyfikatu Xades. (" & CInt(lKsefModuleResultCode) & ")"

            Case EKsefModuleResultCode.NieznanaAkcja
                Return "Nieznana akcja. (" & CInt(lKsefModuleResultCode) & ")"
            Case EKsefModuleResultCode.KsefReadError
                Return "Błąd komunikacji z Ksef (" & CInt(lKsefModuleResultCode) & ")"
            Case EKsefModuleResultCode.KsefReadNothing
                Return "Nieznany problem (" & CInt(lKsefModuleResultCode) & ")"
            Case EKsefModuleResultCode.SaveToDokumentyKsefError
                Return "Nie można zapisać pobranego dokumentu Ksef (" & CInt(lKsefModuleResultCode) & ")"
            Case EKsefModuleResultCode.FillZadanieKsefError
                Return "Nie można pobrać zadania (" & CInt(lKsefModuleResultCode) & ")"

            Case EKsefModuleResultCode.KsefWriteError
                Return "Problem z przesłaniem dokumentów (" & CInt(lKsefModuleResultCode) & ")"

        End Select
        Return "Nieznany problem (" & CInt(lKsefModuleResultCode) & ")"
    End Function

    ''' <summary>
    ''' Checks, in order, that the module executable exists, that its file version string equals the
    ''' configured version, and that the switch for the given context is not No. The first failure
    ''' returns CRet(False) with a message. Module path and version come from the global ObjApp
    ''' configuration, while the read and send switches come from lApp.Config.
    ''' </summary>
    Public Shared Function IsValidKsefConfig(lApp As CApp, lKontekst As EValidateConfigContext) As CRet
        If IO.File.Exists(ObjApp.Config.KsefApp) = False Then
            Return New CRet(False, "Niepoprawna ścieżka dostępu do modułu Ksef. Sprawdź: Ustawienia->Konfiguracja programu")
        End If

        ' The existence check runs first because FileVersionInfo.GetVersionInfo throws when the
        ' file is missing; any other read error is reported with the exception message.
        Try
            Dim fvi As FileVersionInfo = FileVersionInfo.GetVersionInfo(ObjApp.Config.KsefApp)
            ' Plain string comparison, so the versions must match character for character.
            If fvi.FileVersion <> ObjApp.Config.KsefAppVersion Then
                Return New CRet(False, "Niepoprawna wersja modułu Ksef." & Environment.NewLine &
                                 "1. Odinstaluj aktualną wersję modułu komunikacyjnego Ksef (" & fvi.FileVersion & ")." & Environment.NewLine &
                                 "2. Pobierz ze strony producenta i zainstaluj wersję " & ObjApp.Config.KsefAppVersion)
            End If
        Catch ex As Exception
            Return New CRet(False, "Nie można odczytać wersji modułu Ksef. " & ex.Message)
        End Try

        Select Case lKontekst
            Case EValidateConfigContext.KsefRead
                If lApp.Config.Ksef = CApp.YesNo.No Then
                    Return New CRet(False, "Konfiguracja Ksef uniemożliwia pobieranie dokumentów. Sprawdź: Ustawienia->Konfiguracja programu")
                End If
            Case EValidateConfigContext.KsefWrite
                If lApp.Config.KsefSend = CApp.YesNo.No Then
                    Return New CRet(False, "Konfiguracja Ksef uniemożliwia wysyłanie dokumentów. Sprawdź: Ustawienia->Konfiguracja programu")
                End If
        End Select

        ' A parameterless CRet serves as the success result here and in the other methods of this
        ' class.
        Return New CRet()
    End Function

    ''' <summary>
    ''' Runs the external module to send the documents of a write task and blocks until it exits.
    ''' The task must have a positive Id, the Write action, a status other than Zakonczone and at
    ''' least one document; otherwise nothing is started. The module receives only the task Id, the
    ''' register symbol, the period year and the user credentials, not the documents themselves.
    ''' </summary>
    Public Shared Function StartKsefProcesWrite(lZadanieKsef As CZadanieKsef, lParentForm As IWin32Window) As CRet
        If lZadanieKsef.Id <= 0 Then Return New CRet(False, "Zadanie nie jest gotowe. Id <= 0")
        If lZadanieKsef.Action <> CZadanieKsef.EAction.Write Then Return New CRet(False, "Zadanie nie dotyczy przesłania dokumentu do Ksef!")
        If lZadanieKsef.Status = CZadanieKsef.EStatus.Zakonczone Then Return New CRet(False, "Zadanie ma status Zakończone!")

        If lZadanieKsef.Dokumenty.Count = 0 Then Return New CRet(False, "Brak dokumentów do przesłania!")

        Dim p As New ProcessStartInfo
        p.FileName = ObjApp.Config.KsefApp

        ' Arguments are space-separated Key:Value pairs. The user name is Base64-encoded from
        ' UTF-8, so spaces in it cannot split the argument list.
        p.Arguments = "Akcja:KsefSendFa3"                                                       ' Akcja do wykonania
        p.Arguments &= " SymbolEw:" & ObjApp.Ewidencja.Symbol                                   ' Symbol ewidencji
        p.Arguments &= " OkresEw:" & ObjApp.Ewidencja.AktOkres.Rok                              ' Rok okresu
        p.Arguments &= " IdZadania:" & lZadanieKsef.Id                                          ' Id Zadania
        p.Arguments &= " UserName:" & CApp.ToBase64StringUTF8(ObjApp.CurrentUser.Nazwa)         ' Nazwa zalogowanego użytkownika
        p.Arguments &= " UserPwd:" & ObjApp.CurrentUser.HasloAsBase64Crypted()                  ' Hasło użytkownika

        p.CreateNoWindow = True

        ' The wait window is shown modeless and owned by the parent form before the process
        ' starts, so it has to be closed and disposed on both the success path and the exception
        ' path.
        Dim frm As New FrmKsefWaitWindow
        frm.Show(lParentForm)

        Try
            Using ps As Process = Process.Start(p)
            ' Polls once per second until the module exits; there is no time limit, so the call
            ' returns only when the process ends.
            Do While ps.WaitForExit(1000) = False
            Loop

            frm.Close()
            frm.Dispose()

            ' A non-zero exit code is read as an EKsefModuleResultCode and turned into text; for
            ' example, exit code 50 yields the sending-problem message.
            If ps.ExitCode <> 0 Then
                Return New CRet(False, "Wystąpił problem podczas komunikacji z Ksef. " & Environment.NewLine & KsefModuleResultCodeAsText(ps.ExitCode))
            End If

            Return New CRet()
            End Using
        Catch ex As Exception
            ' Reached when Process.Start or the wait throws, for example when the module
            ' executable cannot be started.
            frm.Close()
            frm.Dispose()

            Return New CRet(False, "Wystąpił problem podczas uruchamiania modułu Ksef: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Normalises and validates contractor NIP numbers. lRetList is always replaced by a new
    ''' Collection holding one Uwaga item per invalid NIP. The result is true only when no NIP
    ''' failed, which includes the case where no rows are found.
    ''' </summary>
    Public Shared Function SprawdzNumeryNipKontrahentow(lApp As CApp, ByRef lRetList As Collection) As CRet
        lRetList = New Collection
        Dim AllOk As Boolean = True

        ' 1. Usuń spacje i myślniki z Nipów kontrahentów
        Dim ret As CRet = lApp.Db.ExecuteNonQuerySqlCommand("UPDATE tbPozycjeSlownikow SET Nip = REPLACE(REPLACE(Nip, ' ', ''), '-', '') WHERE (CHARINDEX(' ', Nip) > 0) OR (CHARINDEX('-', Nip) > 0)")

        ' 2. Pobierz Nipy z wszystkich kontrahentów w Ewidencji
        Dim dt As DataTable = lApp.Db.GetDataTableBySql("SELECT  S.Nazwa As NazwaSlownika, S.Typ, PS.Nazwa AS NazwaKontrahenta, PS.Nip FROM tbPozycjeSlownikow PS INNER JOIN tbSlowniki S ON S.Id = ps.IdSlownika WHERE S.Typ<>2 AND UPPER(PS.Nip)<>'BRAK' and ps.Nip<>'' ORDER BY S.Nazwa")
        ' The UPDATE above has already changed the database, so validation sees stripped values
        ' (123-456-32-18 is stored as 1234563218). Dictionaries of Typ 2, empty NIPs and the
        ' literal BRAK in any letter case are excluded by the query and never produce a warning.
        If IsNothing(dt) = False AndAlso dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                ' ValidateNip decides validity. Each failing row adds a message naming its
                ' dictionary and contractor, in dictionary-name order.
                If CApp.ValidateNip(CStr(dr("Nip"))) = False Then
                    Dim li As New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "W słowniku " & CStr(dr("NazwaSlownika")) & " kontrahent " & CStr(dr("NazwaKontrahenta")) & " ma nieprawidłowy nr nip.")
                    lRetList.Add(li)
                    AllOk = False
                End If
            Next
        End If


        Return New CRet(AllOk)
    End Function

    ''' <summary>
    ''' Reports whether unsent KSeF documents exist. BResult is True, with a message, when at least
    ''' one rent or sales document whose type is marked for KSeF has an empty KsefNumber and a
    ''' document date after the fixed cut-off. False means none were found or the register or
    ''' database is missing. Rent documents are checked first, so when both kinds exist only the
    ''' rent message is returned.
    ''' </summary>
    Public Shared Function SaDokumentyKsefBezNumeruKsef(lApp As CApp) As CRet
        If IsNothing(lApp.Ewidencja) Then Return New CRet(False)
        If IsNothing(lApp.Db) Then Return New CRet(False)

        ' Dokumenty czynszowe bez numeru KSef
        Dim cmd As New CSqlCommand
        With cmd
            .Command = "SELECT TOP(1) DC.Id"
            .From = "FROM tbDokumentyCzynszowe DC INNER JOIN tbTypyDokumentowCzynszowych TDC ON Dc.IdTypuDokumentu = TDC.Id"
            ' The YesNo.Yes value is concatenated into the SQL text, and only the date goes in as
            ' a parameter. TOP(1) is enough because only existence matters.
            .WhereItems.Add("TDC.Ksef = " & CApp.YesNo.Yes & " AND DC.KsefNumber=''")
            .WhereItems.Add("DC.DataDokumentu > @DataDokumentu")
            .Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", CDate("2026-03-31")))
        End With

        Dim dr As DataRow = lApp.Db.GetDataTableRow(cmd)

        If IsNothing(dr) = False Then
            Return New CRet(True, "W ewidencji występują dokumenty czynszowe skonfigurowane do wystawienia w ""Ksef"" ale nie są przesłane do Ksef.")
        End If

        ' Dokumenty sprzedaży bez numeru Ksef
        cmd = New CSqlCommand
        With cmd
            .Command = "SELECT TOP(1) DS.Id"
            .From = "FROM tbDokumentySprzedazy DS INNER JOIN tbRodzajeDokumentowSprzedazy RDS ON DS.IdRodzajuDokumentu = RDS.Id"
            .WhereItems.Add("RDS.Ksef = " & CApp.YesNo.Yes & " AND DS.KsefNumber=''")
            .WhereItems.Add("DS.DataDokumentu > @DataDokumentu")
            .Parameters.Add(New CSqlCommand.CSqlParameter("@DataDokumentu", CDate("2026-03-31")))
        End With

        dr = lApp.Db.GetDataTableRow(cmd)

        If IsNothing(dr) = False Then
            Return New CRet(True, "W ewidencji występują dokumenty sprzedaży skonfigurowane do wystawienia w ""Ksef"" ale nie są przesłane do Ksef.")
        End If

        Return New CRet(False)
    End Function

    ''' <summary>
    ''' Computes how many more documents may be sent now: lKsefLimit minus the number of document
    ''' rows linked to tasks with Action 2 started within the last hour. With the default 180 and 45
    ''' such rows, lMaxIlosc becomes 135. With 200 rows it becomes -20, so callers get zero or a
    ''' negative value once the limit is used up.
    ''' </summary>
    Public Shared Function MaxIloscDokumentowDoKsef(lDb As CDb, ByRef lMaxIlosc As Integer, Optional lKsefLimit As Integer = 180) As CRet
        If IsNothing(lDb) = True Then Return New CRet(False, "Brak aktywnego połączenia.")

        Dim cmd As New CSqlCommand
        With cmd
            .Command = "SELECT COUNT(*) AS Ilosc"
            .From = "FROM tbZadaniaKsef ZK INNER JOIN tbDokumentyZadaniaKsef DZK ON ZK.Id = DZK.IdZadania"
            .WhereItems.Add("ZK.Action = 2")
            .WhereItems.Add("ZK.DataRozpoczecia >= @DataOd")
            ' The window slides with local time: DataRozpoczecia is compared against Now minus one
            ' hour.
            .Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", Now.AddHours(-1)))
        End With

        Dim dr As DataRow = lDb.GetDataTableRow(cmd)

        ' lMaxIlosc is left unchanged when no row comes back.
        If IsNothing(dr) = False Then
            lMaxIlosc = lKsefLimit - CInt(dr("Ilosc"))
            Return New CRet
        End If

        Return New CRet(False, "Wystąpił problem z wyliczeniem limitu dokumentów w Ksef.")
    End Function

    ''' <summary>
    ''' Fills a dictionary entry with the seller (Podmiot1) from the document's Fa3 XML. Any
    ''' exception is swallowed, so fields set before the failing step keep their new values and the
    ''' rest stay as they were.
    ''' </summary>
    Public Shared Sub FillPozycjaSlownikaFromPodmiot1(ByRef lPozycjaSlownika As CPozycjaSlownika, lDokumentKsef As CDokumentKsef)
        Try
            Dim fa3 As CFa3 = CFa3.Create(lDokumentKsef.Xml)
            Dim lKraj As New CKraj(lPozycjaSlownika.Db)
            ' Country is replaced only when a CKraj with the XML country code is found; otherwise
            ' the entry keeps its previous country.
            If lKraj.FillByField("Kod", fa3.Faktura.Podmiot1.Adres.KodKraju.Value).BResult = True Then
                lPozycjaSlownika.Kraj = lKraj
            End If

            lPozycjaSlownika.Nip = Trim(fa3.Faktura.Podmiot1.DaneIdentyfikacyjne.NIP.Value)
            lPozycjaSlownika.Nazwa = Trim(fa3.Faktura.Podmiot1.DaneIdentyfikacyjne.Nazwa.Value)
            lPozycjaSlownika.Ulica = Trim(fa3.Faktura.Podmiot1.Adres.AdresL1.Value)

            ' With a second address line, that line becomes Poczta and the town is taken from it
            ' via CApp.OstatnieSlowo. Without one, the town is taken from the street line instead
            ' and Poczta is left untouched.
            If IsNothing(fa3.Faktura.Podmiot1.Adres.AdresL2) = False Then
                lPozycjaSlownika.Poczta = Trim(fa3.Faktura.Podmiot1.Adres.AdresL2.Value)
                lPozycjaSlownika.Miejscowosc = CApp.OstatnieSlowo(lPozycjaSlownika.Poczta)
            Else
                lPozycjaSlownika.Miejscowosc = CApp.OstatnieSlowo(lPozycjaSlownika.Ulica)
            End If

            If IsNothing(fa3.Faktura.Fa.Platnosc) = False Then
                ' Only the first bank account is used: spaces are removed and the rightmost 26
                ' characters are kept. A 28-character value such as a two-letter prefix followed
                ' by 26 digits therefore loses its prefix.
                For Each rb As CFa3.CFaktura.CFa.CPlatnosc.CRachunekBankowyColl.CRachunekBankowy In fa3.Faktura.Fa.Platnosc.RachunekBankowyColl
                    lPozycjaSlownika.NrKontaBankowego = rb.NrRB.Value.Replace(" ", "")
                    lPozycjaSlownika.NrKontaBankowego = Right(lPozycjaSlownika.NrKontaBankowego, 26)
                    Exit For
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a multi-line text with the seller's NIP, name, address lines and first bank account
    ''' from the Fa3 XML. On a parse or access error the text gathered so far is returned, which may
    ''' be empty.
    ''' </summary>
    Public Shared Function GetDanePodmiot(lDokumentKsef As CDokumentKsef) As String
        Dim res As String = ""

        Try
            Dim fa3 As CFa3 = CFa3.Create(lDokumentKsef.Xml)

            res &= "Nip: " & Trim(fa3.Faktura.Podmiot1.DaneIdentyfikacyjne.NIP.Value) & Environment.NewLine
            res &= "Nazwa: " & Trim(fa3.Faktura.Podmiot1.DaneIdentyfikacyjne.Nazwa.Value) & Environment.NewLine
            res &= "AdresL1: " & Trim(fa3.Faktura.Podmiot1.Adres.AdresL1.Value) & Environment.NewLine

            If IsNothing(fa3.Faktura.Podmiot1.Adres.AdresL2) = False Then
                res &= "AdresL2: " & Trim(fa3.Faktura.Podmiot1.Adres.AdresL2.Value) & Environment.NewLine
            End If

            If IsNothing(fa3.Faktura.Fa.Platnosc) = False Then
                For Each rb As CFa3.CFaktura.CFa.CPlatnosc.CRachunekBankowyColl.CRachunekBankowy In fa3.Faktura.Fa.Platnosc.RachunekBankowyColl
                    res &= "Rachunek bankowy: " & rb.NrRB.Value.Replace(" ", "")
                    Exit For
                Next
            End If

            Return res
        Catch
        End Try

        Return res
    End Function

    ''' <summary>
    ''' A KSeF number is valid when it has exactly 35 characters and its last two characters equal
    ''' the uppercase hex CRC of the first 32. The character at index 32 is not checked. The
    ''' comparison is case-sensitive, so a lowercase hex checksum fails.
    ''' </summary>
    Public Shared Function IsValidKsefNumber(ksefNumber As String) As Boolean
        If String.IsNullOrWhiteSpace(ksefNumber) Then Return False

        If ksefNumber.Length <> 35 Then Return False

        Dim payload As String = ksefNumber.Substring(0, 32)
        Dim checksum As String = ksefNumber.Substring(33, 2)

        ' The payload is taken as UTF-8 bytes, which for ASCII text means one byte per character.
        Dim computed As String = ComputeChecksum(System.Text.Encoding.UTF8.GetBytes(payload))
        Return computed = checksum
    End Function

    ''' <summary>
    ''' CRC-8 with polynomial 0x07, zero initial value, most significant bit first and no final XOR,
    ''' returned as two uppercase hex digits. For the single byte 0x01 the register shifts left to
    ''' 0x80 after seven steps. The eighth step shifts out the top bit and XORs in 0x07, giving 07.
    ''' </summary>
    Private Shared Function ComputeChecksum(data As Byte()) As String
        Dim crc As Byte = 0

        For Each b In data
            crc = crc Xor b
            For i = 0 To 7
                If (crc And &H80) <> 0 Then
                    ' The Byte shift keeps only the low eight bits, so the shifted-out top bit is
                    ' dropped before the XOR and the value stays within Byte range for CByte.
                    crc = CByte(((crc << 1) Xor &H7))
                Else
                    crc <<= 1
                End If
            Next
        Next

        Return crc.ToString("X2")
    End Function

    ''' <summary>
    ''' Builds an accounting document from a KSeF document and returns it through lDokumentKsiegowy.
    ''' Any exception, including an invalid KSeF number, ends in CRet(False) with the message.
    ''' lDokumentKsiegowy is assigned first, so the caller receives a partly filled object even on
    ''' failure.
    ''' </summary>
    Public Shared Function GetNewDokumentKsiegowy(lApp As CApp, lDokumentKsef As CDokumentKsef, ByRef lDokumentKsiegowy As CDokumentKsiegowy) As CRet
        Try
            lDokumentKsiegowy = New CDokumentKsiegowy(lApp.Db)

            ' Ustaw okres dla dokumentu
            lDokumentKsiegowy.Okres = lApp.Okresy.ItemByDate(lDokumentKsef.PermanentStorageDate.Date)
            ' The period is chosen by the KSeF storage date; when no period matches, the method
            ' stops before anything else is filled.
            If IsNothing(lDokumentKsiegowy.Okres) Then
                Return New CRet(False, "Brak okresu księgowego.")
            End If

            ' Ustaw rejestr na podstawie kontekstu
            Select Case lDokumentKsef.BuyerIdentifierValue
                ' When the buyer identifier equals the register's NIP, the purchase-role register
                ' is used. Any other value, including an empty one, selects the sales-role
                ' register.
                Case lApp.Ewidencja.Nip       ' Nabywca
                    lDokumentKsiegowy.RejestrDokumentow = lApp.RejestryDokumentow.GetItemByRole(CRejestrDokumentow.eRole.Zakup)
                Case Else
                    lDokumentKsiegowy.RejestrDokumentow = lApp.RejestryDokumentow.GetItemByRole(CRejestrDokumentow.eRole.Sprzedaz)
            End Select

            If IsNothing(lDokumentKsiegowy.RejestrDokumentow) Then Return New CRet(False, "Brak zdefiniowanego rejestru dokumentów księgowych. W opcji Ksiegi->Definiowanie->Rejestry dokumentów księgowych ustaw specjalną rolę dla rejestru sprzedaży i zakupu.")
            ' Throws rather than returns, so the catch block converts it to CRet(False) with this
            ' message.
            If IsValidKsefNumber(lDokumentKsef.KsefNumber) = False Then Throw New System.Exception(lDokumentKsef.KsefNumber & " nie jest poprawnym numerem Ksef!")
            lDokumentKsiegowy.KsefNumber = lDokumentKsef.KsefNumber
            lDokumentKsiegowy.NrDokumentu = lDokumentKsef.InvoiceNumber
            lDokumentKsiegowy.DataDokumentu = lDokumentKsef.PermanentStorageDate.Date
            ' Left caps the description at 150 characters.
            lDokumentKsiegowy.Tresc = Left(lDokumentKsef.Opis, 150)

            ' dataZdarzenia starts at Now and is handed to GetDataZdarzenia. The same variable is
            ' then passed to GetTerminPlatnosci, so the payment term starts from the event-date
            ' value rather than from Now.
            Dim dataZdarzenia As DateTime = Now
            lDokumentKsef.GetDataZdarzenia(dataZdarzenia)
            lDokumentKsiegowy.DataZdarzenia = dataZdarzenia

            lDokumentKsef.GetTerminPlatnosci(dataZdarzenia)
            lDokumentKsiegowy.TerminPlatnosci = dataZdarzenia

            Dim konto As CKonto
            Dim pozycja As CPozycjaDokumentu
            Select Case lDokumentKsef.Kontekst

                Case CDokumentKsef.EKontekst.Nabywca
                    If IsNothing(lDokumentKsef.WzorzecDokKsef) = False Then
                        ' A composite template builds all positions and entries from the template
                        ' definition and returns immediately, skipping the default posting below.
                        If lDokumentKsef.WzorzecDokKsef.Typ = CWzorzecDokKsef.ETyp.Zlozony Then       ' ** Dla SKUP gdy kupujemy wszystko od jednej firmy ** 
                            Dim faktura As CFa3 = CFa3.Create(lDokumentKsef.Xml)
                            If IsNothing(faktura) = True Then Throw New System.Exception("Nie można uworzyć obiektu Fa3 na podstawie XMl.")

                            ' The VAT deduction coefficient is read once and passed to every
                            ' amount calculation.
                            Dim w As Decimal = lApp.Config.GetWspolczynnikOdliczeniaVat

                            ' Wygeneruj pozycje i zapisy dokumentu księgowego
                            For Each pz As CPozycjaWzorcaDokKsef In lDokumentKsef.WzorzecDokKsef.Pozycje
                                Dim p As New CPozycjaDokumentu(lDokumentKsiegowy)
                                p.Opis = pz.Nazwa

                                For Each zw As CZapisWzorcaDokKsef In pz.Zapisy
                                    Dim z As New CZapisKsiegowy(lDokumentKsiegowy)

                                    z.Konto = New CKonto(lApp.Db)
                                    z.Konto.FillByNrKonta(zw.NrKonta)

                                    ' Each amount adds value × Mnoznik1 × Mnoznik2 to the entry's
                                    ' side, so a value of 100 with multipliers 1 and -1 subtracts
                                    ' 100. Several amounts on one entry are summed.
                                    For Each kw As CKwotaZapisuWzorcaDokKsef In zw.Kwoty
                                        Dim wrDokKsef As Decimal = 0.0
                                        CWzorzecDokKsef.GetWrDokKsef(lDokumentKsef, faktura, kw.TypKwoty, zw, w, wrDokKsef)

                                        Select Case zw.Strona
                                            Case CApp.WnMa.Wn
                                                z.KwotaWn += wrDokKsef * kw.Mnoznik1 * kw.Mnoznik2
                                            Case CApp.WnMa.Ma
                                                z.KwotaMa += wrDokKsef * kw.Mnoznik1 * kw.Mnoznik2
                                        End Select
                                    Next
                                    p.Zapisy.Add(z)
                                Next

                                lDokumentKsiegowy.Pozycje.Add(p)
                            Next

                            Return New CRet
                        End If
                    End If

                    ' ** Dla FK ** 
                    konto = New CKonto(lApp.Db)
                    ' The contractor account comes from the template's NrKonta2XX, else from the
                    ' template's NIP, else from the seller's NIP. Without a template, the seller's
                    ' NIP is used.
                    If IsNothing(lDokumentKsef.WzorzecDokKsef) = False Then
                        If lDokumentKsef.WzorzecDokKsef.NrKonta2XX <> "" Then
                            konto.FillByNrKonta(lDokumentKsef.WzorzecDokKsef.NrKonta2XX)
                        ElseIf lDokumentKsef.WzorzecDokKsef.Nip <> "" Then
                            konto.FillByNip(lDokumentKsef.WzorzecDokKsef.Nip)
                        Else
                            konto.FillByNip(lDokumentKsef.SellerNip)
                        End If
                    Else
                        konto.FillByNip(lDokumentKsef.SellerNip)
                    End If

                    pozycja = New CPozycjaDokumentu(lApp.Db)

                    Dim zapis1 As New CZapisKsiegowy(lApp.Db)
                    Dim zapis2 As New CZapisKsiegowy(lApp.Db)
                    Dim zapis3 As New CZapisKsiegowy(lApp.Db)

                    ' For a VAT payer the posting balances as Ma gross = Wn net + Wn VAT: gross
                    ' 123, net 100 and VAT 23 give Ma 123 on the contractor, Wn 100 on the
                    ' NrKonta4XX account and Wn 23 on the input VAT account. Otherwise the whole
                    ' gross goes Wn to the NrKonta4XX account.
                    If lApp.Config.FirmaVat = CApp.YesNo.Yes Then
                        zapis1.Konto = konto
                        zapis1.KwotaMa = lDokumentKsef.GrossAmount

                        zapis2.Konto = New CKonto(lApp.Db)
                        If IsNothing(lDokumentKsef.WzorzecDokKsef) = False Then
                            zapis2.Konto.FillByNrKonta(lDokumentKsef.WzorzecDokKsef.NrKonta4XX)
                        End If

                        zapis2.KwotaWn = lDokumentKsef.NetAmount

                        Dim k As CKonto = CApp.GetKontoVat(lApp.Db, CApp.EVatNaleznyNaliczony.Naliczony)
                        If IsNothing(k) = False Then
                            zapis3.Konto = k
                        Else
                            ' When no input VAT account is found, an empty CKonto is used so the
                            ' entry can still be created.
                            zapis3.Konto = New CKonto(lApp.Db)
                        End If
                        zapis3.KwotaWn = lDokumentKsef.VatAmount
                    Else
                        zapis1.KwotaMa = lDokumentKsef.GrossAmount
                        zapis1.Konto = konto

                        zapis2.Konto = New CKonto(lApp.Db)
                        If IsNothing(lDokumentKsef.WzorzecDokKsef) = False Then
                            zapis2.Konto.FillByNrKonta(lDokumentKsef.WzorzecDokKsef.NrKonta4XX)
                        End If

                        zapis2.KwotaWn = lDokumentKsef.GrossAmount
                    End If

                    pozycja.Opis = lDokumentKsiegowy.Tresc

                    pozycja.Zapisy.Add(zapis1)
                    pozycja.Zapisy.Add(zapis2)
                    ' The VAT entry is added only when it carries a Wn amount; the non-VAT branch
                    ' never sets it.
                    If zapis3.KwotaWn <> 0 Then
                        pozycja.Zapisy.Add(zapis3)
                    End If

                    lDokumentKsiegowy.Pozycje.Add(pozycja)

                ' In the seller context no positions are built, and the document keeps only its
                ' header fields.
                Case CDokumentKsef.EKontekst.Sprzedawca

            End Select

            Return New CRet
        Catch ex As Exception
            Return New CRet(False, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the KSeF document of the given context with the latest PermanentStorageDate, or
    ''' Nothing when none exists or loading it fails. The context value is concatenated into the SQL
    ''' as its number.
    ''' </summary>
    Public Shared Function GetLastDokumentKsef(lDb As CDb, lKontekst As CDokumentKsef.EKontekst) As CDokumentKsef
        Dim Ret As CDokumentKsef = Nothing

        Dim dr As DataRow = lDb.GetDataTableRow("SELECT TOP(1) Id, PermanentStorageDate FROM tbDokumentyKsef WHERE Kontekst = " & lKontekst & " ORDER BY PermanentStorageDate DESC", False)
        If IsNothing(dr) = False Then
            Ret = New CDokumentKsef(lDb)
            If Ret.Fill(CInt(dr("Id"))).BResult = True Then
                Return Ret
            End If
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a CPozycjeVatFa3 bound to the application's VAT rates; a Nothing invoice section
    ''' gives an empty one.
    ''' </summary>
    Public Shared Function GetPodsumowanieWStawkachVat(lFa As CFa3.CFaktura.CFa, lApp As CApp) As CPozycjeVatFa3
        If IsNothing(lFa) = True Then Return New CPozycjeVatFa3(lApp.StawkiVat)

        Dim res As New CPozycjeVatFa3(lApp.StawkiVat)
        For Each fh As CFa3.CFaktura.CFa.CFaWierszColl.CFaWiersz In lFa.FaWierszColl

        Next

        Return res
    End Function

    ''' <summary>
    ''' List of per-rate totals. When entries are added only through AddOrUpdatePozycja, each VAT
    ''' rate, and the Nothing rate, appears at most once.
    ''' </summary>
    Public Class CPozycjeVatFa3
        Inherits List(Of CPozycjaVatFa3)

        Private mvarStawkiVat As CStawkiVat

        Sub New(lStawkiVat As CStawkiVat)
            mvarStawkiVat = lStawkiVat
        End Sub

        ''' <summary>
        ''' Adds net and VAT amounts to the entry for the rate named by lStawka, creating the entry
        ''' when absent. Calling it with ("23", 100, 23) twice leaves one entry with 200 net and 46
        ''' VAT.
        ''' </summary>
        Public Sub AddOrUpdatePozycja(lStawka As String, lWrNetto As Decimal, lWrVat As Decimal)
            '  <P_14_1>230</P_14_1><P_14_1W>46.00</P_14_1W> opodatkowane podst. podatku - stawka pod Vat
            '  <P_14_2>23</P_14_2><P_14_2W>2.13</P_14_2W> opodatkowane podst. podatku odwrotne obciążenie Vat
            '  <P_14_3>230</P_14_3><P_14_3W>46.00</P_14_3W>     | RO - opodatkowane podst. podatku - stawka pod Vat
            '  <P_14_4>230</P_14_4><P_14_4W>46.00</P_14_4W>     | RO - opodatkowane podst. podatku odwrotne obciążenie Vat
            '  <P_14_5>0 KR</P_14_5>           <P_14_5W>0.00</P_14_5W> eksport towarów
            '  <P_14_5>0 WDT</P_14_5>          <P_14_5W>0.00</P_14_5W> wewnątrzunijna dostawa towarów
            '  <P_14_5>0 EX</P_14_5>           <P_14_5W>0.00</P_14_5W> export usług
            '  <P_15>256.87</P_15>             <Adnotacje><P_16>1</P_16> zwolniona od podatku
            '  <P_17>1</P_17>                   <P_18>2</P_18>                  
            '  <P_19>3</P_19>                  <P_19A>PD1 - podstawowy przepis</P_19A>     zwolniona od podatku
            '  <P_20>4</P_20>                  <P_21>5</P_21>                  <P_22>6</P_22>                  <P_23>7</P_23>                  <P_PMarzy>..... 16 - marża
            '  <P_PMarzyN>1</P_PMarzyN>                    nie podlega
            '  <P_13_6_1>...</P_13_6_1><P_14_6_1W>...</P_14_6_1W>      nie podlega - dostawa tow.oraz świadczenie usług na terytorium kraju
            '  <P_13_6_2>...</P_13_6_2><P_14_6_2W>...</P_14_6_2W>      nie podlega - świadczenie usług poza terytorium kr.
            '  <P_13_6_3>...</P_13_6_3><P_14_6_3W>...</P_14_6_3W>      nie podlega pozostałe
            '  <P_13_7>...</P_13_7><P_14_7W>...</P_14_7W>              nie objęte

            Dim sv As CStawkaVat = Nothing

            ' Numeric rates map to the taxed rate of that value. The three zero-rate variants all
            ' map to the taxed 0 rate and so merge: 50 under 0 KR plus 30 under 0 WDT give one
            ' entry of 80 net. zw maps to the exempt 0 rate. oo, np I, np II, any other text, or a
            ' failed lookup leave sv as Nothing, so all such amounts accumulate in one shared
            ' entry without a rate.
            Select Case lStawka
                Case "23", "22", "8", "7", "5", "4", "3"
                    sv = mvarStawkiVat.ItemByStawkaAndPtu(lStawka, CStawkaVat.eTypPtu.Opodatkowane)
                Case "0 KR", "0 WDT", "0 EX"
                    sv = mvarStawkiVat.ItemByStawkaAndPtu(0, CStawkaVat.eTypPtu.Opodatkowane)
                Case "zw"
                    sv = mvarStawkiVat.ItemByStawkaAndPtu(0, CStawkaVat.eTypPtu.Zwolnione)
                Case "oo"           'oo - odwrotne obciążenie
                Case "np I", "np II"
                Case Else

            End Select

            ' Sprawdza czy pozycja o danej stawce istnieje
            Dim kp As CPozycjaVatFa3 = GetPozycja(sv)
            If IsNothing(kp) = False Then
                ' Pozycja istnieje, aktualizacja
                kp.WrNetto += lWrNetto
                kp.WrVat += lWrVat
            Else
                ' Pozycja nie istnieje, dodaj z nowymi danymi
                kp = New CPozycjaVatFa3(sv, lWrNetto, lWrVat)
                Add(kp)
            End If
        End Sub

        ''' <summary>
        ''' Two Nothing rates match each other; otherwise entries match only when both rates are set
        ''' and share Id and TypPtu. Returns the first match or Nothing.
        ''' </summary>
        Public Function GetPozycja(lStawkaVat As CStawkaVat) As CPozycjaVatFa3
            For Each sv As CPozycjaVatFa3 In Me
                If lStawkaVat Is Nothing And sv.StawkaVat Is Nothing Then
                    Return sv
                ElseIf sv.StawkaVat IsNot Nothing AndAlso lStawkaVat IsNot Nothing AndAlso sv.StawkaVat.Id = lStawkaVat.Id AndAlso sv.StawkaVat.TypPtu = lStawkaVat.TypPtu Then
                    Return sv
                End If
            Next

            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' Totals for one VAT rate; StawkaVat may be Nothing for amounts without a mapped rate.
    ''' </summary>
    Public Class CPozycjaVatFa3
        Public StawkaVat As CStawkaVat
        Public WrNetto As Decimal = 0.0
        Public WrVat As Decimal = 0.0
        Public ReadOnly Property WrBrutto As Decimal
            Get
                ' Gross is derived on each read, so 200 net and 46 VAT give 246.
                Return WrNetto + WrVat
            End Get
        End Property

        Public Sub New(lStawkaVat As CStawkaVat, lWrNetto As Decimal, lWrVat As Decimal)
            StawkaVat = lStawkaVat
            WrNetto = lWrNetto
            WrVat = lWrVat
        End Sub
    End Class

End Class
