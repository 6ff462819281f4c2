''' <summary>
''' Holds the application-wide settings: company identity and address, VAT period, the e-mail-to-SMS
''' gateway, QR code and statement texts, the Ksef options and the VAT exemption basis. All of them
''' are kept in one row of tbGlobalConfig, and the constructor loads that row by InnerId.
''' Persistence relies on three base-class overrides that must stay in step. SetSqlFields names each
''' column, SetSqlParams binds an "@"-prefixed parameter of the same name for insert and update, and
''' FillObjectFromDb reads the same columns back into the fields. The class also fills WinForms
''' combo boxes for its enums, checks the SMS and company settings, and compares the stored database
''' version with the running application's version.
''' </summary>
Public Class CGlobalConfig
    Inherits CBaseDbObject

    ''' <summary>
    ''' A compile-time constant for the Ksef application version; it is not in the column list, so
    ''' it is never read from or written to the table.
    ''' </summary>
    Public ReadOnly KsefAppVersion As String = "1.0.4.0"

    ''' <summary>
    ''' Result of DbVersionStatus. Nieznana means DbVersion is empty. Zgodna means every compared
    ''' part is equal. Starsza means the application part is greater, so the database is older.
    ''' Nowsza means the database part is greater. Blad means a part could not be converted to an
    ''' integer.
    ''' </summary>
    Enum eDbVersionStatus
        Nieznana
        Zgodna
        Starsza
        Nowsza
        Blad
    End Enum

    ''' <summary>
    ''' IsCfgOk_EmailToSms accepts only an operator value above zero, so a stored 0 fails that check
    ''' even though the gateway fields are filled.
    ''' </summary>
    Enum eEmailToSmsOperator
        SmsApi = 1
    End Enum

    ''' <summary>
    ''' Both QR payment-title properties cut text to this many characters with Left, on set and on
    ''' get; a 40-character title keeps only its first 32.
    ''' </summary>
    Private Const QrCodeLengthTytulWplaty As Integer = 32 ' Przy wiekszej wartosci generowanie kodu powoduje poważne spowolnienie

    ''' <summary>
    ''' Key of the single configuration row: the constructor loads the row whose InnerId equals this
    ''' value, and insert and update write it back unchanged.
    ''' </summary>
    Private mvarInnerId As Integer = 1

    ''' <summary>
    ''' These parameterless instances only supply NrKonta until a row is loaded; FillObjectFromDb
    ''' replaces them with instances bound to Db.
    ''' </summary>
    Private mvarKontoKsOdsetekMa As New CKonto
    Private mvarKontoPozaOdsetekMa As New CKontoPozaksiegowe

    ''' <summary>
    ''' An Id of zero or less, or no object at all, is written as NULL; a NULL read back becomes an
    ''' empty CTypVat, so the field is not left as Nothing after a load.
    ''' </summary>
    Private mvarTypVatDokumentowCzynszowych As New CTypVat
    Private mvarAuto45 As CApp.YesNo = CApp.YesNo.No

    ''' <summary>
    ''' An empty value counts as correct in DbVersionCorrect but as Nieznana in DbVersionStatus.
    ''' </summary>
    Private mvarDbVersion As String = ""

#Region "Nazwa powierzchni"
    ''' <summary>
    ''' Default labels for the three area kinds; a loaded row overwrites them, even with empty
    ''' strings.
    ''' </summary>
    Private mvarNazwaPowierzchni As String = "Pow. lok."
    Private mvarNazwaPowierzchniDod As String = "Pow. dod."
    Private mvarNazwaPowierzchniDod2 As String = "Pow. dod. 2"
#End Region

#Region "Adres firmy"
    Private mvarFirmaNazwa As String = ""
    Private mvarFirmaNip As String = ""
    Private mvarFirmaRegon As String = ""
    ''' <summary>
    ''' Public fields without property wrappers, but still persisted and read back like the wrapped
    ''' values.
    ''' </summary>
    Public FirmaPkd As String = ""
    Public FirmaKrs As String = ""

    Private mvarFirmaKraj As String = "Polska"
    Private mvarFirmaWojewodztwo As String = ""
    Private mvarFirmaPowiat As String = ""
    Private mvarFirmaGmina As String = ""
    Private mvarFirmaUlica As String = ""
    Private mvarFirmaNrDomu As String = ""
    Private mvarFirmaNrLokalu As String = ""
    Private mvarFirmaMiejscowosc As String = ""
    Private mvarFirmaKodPocztowy As String = ""
    Private mvarFirmaPoczta As String = ""

    Private mvarFirmaTelefon As String = ""
    Private mvarFirmaTelefonPod As String = ""
    Private mvarFirmaEMail As String = ""
    Private mvarFirmaWww As String = ""

    Private mvarFirmaUrzadSkarbowy As String = ""
    Private mvarFirmaUrzadSkarbowyKod As String = ""

    ''' <summary>
    ''' New configurations default to VAT payer with monthly periods; the period enum values 0 and 1
    ''' match the item ids used by FillCboTypOkresuVat.
    ''' </summary>
    Private mvarFirmaVat As CApp.YesNo = CApp.YesNo.Yes
    Enum eTypOkresuVat
        Miesiac
        Kwartal
    End Enum
    Private mvarFirmaVatTypOkresu As eTypOkresuVat = eTypOkresuVat.Miesiac

#End Region

#Region "Bramka SMS"
    ''' <summary>
    ''' Default gateway address; together with user name, password and operator it must be non-empty
    ''' for IsCfgOk_EmailToSms to succeed.
    ''' </summary>
    Private mvarEmailToSmsAdresBramki As String = "sms.do@smsapi.pl"
    Private mvarEmailToSmsUserName As String = ""
    Private mvarEmailToSmsUserPwd As String = ""
    Private mvarEmailToSmsParams As String = ""
    Private mvarEmailToSmsOperator As eEmailToSmsOperator = eEmailToSmsOperator.SmsApi
#End Region

    Public NrKonta2XXEksport As String = ""

    Enum EPowierzchniaLokalu
        Powierzchnia = 1
        PowierzchniaDod = 2
        PowierzchniaDod2 = 3
    End Enum

    ''' <summary>
    ''' Enum values start at 1, while the matching combo box positions start at 0.
    ''' </summary>
    Public PowierzchniaLokalu As EPowierzchniaLokalu = EPowierzchniaLokalu.Powierzchnia

    Public FirmaPrefiksPodatnika As String = "PL"
    Public FirmaNrEORI As String = ""
    Public FirmaKodKraju As String = "PL"

    Enum EStatusPodatnika
        Brak = 0
        Likwidacja = 1
        Restrukturyzacja = 2
        Upadlosc = 3
        WSpadku = 4
    End Enum
    Public FirmaStatusPodatnika As EStatusPodatnika = EStatusPodatnika.Brak

    Public QrCodeShow As CApp.YesNo = CApp.YesNo.Yes
    ''' <summary>
    ''' Backing fields for the QR payment titles, read and written only through properties that
    ''' truncate to QrCodeLengthTytulWplaty.
    ''' </summary>
    Private mvarQrCodeTrescWezwPotw As String = "Opłaty"
    Private mvarQrCodeTrescDokCzPowZbDok As String = "Opłaty"
    ''' <summary>
    ''' Kept as the default when the stored column is an empty string, because FillObjectFromDb
    ''' skips empty values for this field.
    ''' </summary>
    Public QrCodeOpis As String = "Zapłacić szybko i wygodnie przez telefon! Zaloguj się w telefonie do bankowości mobilnej Twojego banku i zeskanuj kod."

    ''' <summary>
    ''' The title and the two balance labels keep these defaults when their stored values are empty;
    ''' the Yes/No flags are always overwritten on load.
    ''' </summary>
    Public DokCzPowZbDokPodzialNaBudynki As CApp.YesNo = CApp.YesNo.Yes
    Public DokCzPowZbDokTytul As String = "Zestawienie opłat"
    Public DokCzPowZbDokOpisKwotyRazemPokaz As CApp.YesNo = CApp.YesNo.No
    Public DokCzPowZbDokOpisKwotyRazemUjemna As String = "(nadpłata)"
    Public DokCzPowZbDokOpisKwotyRazemDodatnia As String = "(niedopłata)"

    Public GlosEmailDaty As CApp.YesNo = CApp.YesNo.Yes
    Public GlosEmailTekst As String = ""

    Public Ksef As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' Persisted as two columns, KsefServiceName and KsefServiceUrl, and rebuilt from them on each
    ''' load rather than stored as one object.
    ''' </summary>
    Public KsefService As New CKsefService
    Public KsefApp As String = ""
    Public KsefSend As CApp.YesNo = CApp.YesNo.No

    ''' <summary>
    ''' Values 0 to 3 match both the item ids and the positions in FillCboZwolnienie.
    ''' </summary>
    Enum EZwolnienie
        Brak = 0
        PrzepisUstawy = 1
        PrzepisDyrektywy = 2
        InnaPodstawa = 3
    End Enum
    Public Zwolnienie As EZwolnienie = EZwolnienie.Brak
    Public ZwolnieniePrzepis As String = ""

    ''' <summary>
    ''' Field initializers run after MyBase.New, so mvarInnerId is already 1 when FillByField looks
    ''' up the row and every default is in place before loaded values overwrite it.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)

        Call FillByField("InnerId", mvarInnerId)
    End Sub

    ''' <summary>
    ''' Table holding the single configuration row used by the base class for select, insert and
    ''' update.
    ''' </summary>
    Protected Overrides Function TableName() As String
        TableName = "tbGlobalConfig"
    End Function

    Protected Overrides Function InnerName() As String
        InnerName = "CGlobalConfig"
    End Function

    ''' <summary>
    ''' Column names listed here must match the "@"+name parameters in SetSqlParams and the names
    ''' read in FillObjectFromDb; a column added in one place but not the others breaks the
    ''' generated statements or the load. The base columns are added first.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        Call MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("InnerId")
        lTbFields.Add("NrKontaKsOdsetekMa")
        lTbFields.Add("NrKontaPozaOdsetekMa")
        lTbFields.Add("IdTypuVatDokumentowCzynszowych")
        lTbFields.Add("Auto45")
        lTbFields.Add("DbVersion")

#Region "Nazwa powierzchni"
        lTbFields.Add("NazwaPowierzchni")
        lTbFields.Add("NazwaPowierzchniDod")
        lTbFields.Add("NazwaPowierzchniDod2")
#End Region

#Region "Adres firmy"
        lTbFields.Add("FirmaNazwa")
        lTbFields.Add("FirmaNip")
        lTbFields.Add("FirmaRegon")
        lTbFields.Add("FirmaKrs")
        lTbFields.Add("FirmaPkd")

        lTbFields.Add("FirmaKraj")
        lTbFields.Add("FirmaWojewodztwo")
        lTbFields.Add("FirmaPowiat")
        lTbFields.Add("FirmaGmina")
        lTbFields.Add("FirmaUlica")
        lTbFields.Add("FirmaNrDomu")
        lTbFields.Add("FirmaNrLokalu")
        lTbFields.Add("FirmaMiejscowosc")
        lTbFields.Add("FirmaKodPocztowy")
        lTbFields.Add("FirmaPoczta")

        lTbFields.Add("FirmaTelefon")
        lTbFields.Add("FirmaTelefonPod")
        lTbFields.Add("FirmaEMail")
        lTbFields.Add("FirmaWww")

        lTbFields.Add("FirmaUrzadSkarbowy")
        lTbFields.Add("FirmaUrzadSkarbowyKod")

        lTbFields.Add("FirmaVat")
        lTbFields.Add("FirmaVatTypOkresu")
#End Region

#Region "Bramka SMS"
        lTbFields.Add("EmailToSmsAdresBramki")
        lTbFields.Add("EmailToSmsUserName")
        lTbFields.Add("EmailToSmsUserPwd")
        lTbFields.Add("EmailToSmsParams")
        lTbFields.Add("EmailToSmsOperator")
#End Region

        lTbFields.Add("NrKonta2XXEksport")

        lTbFields.Add("PowierzchniaLokalu")

        lTbFields.Add("FirmaPrefiksPodatnika")
        lTbFields.Add("FirmaNrEORI")
        lTbFields.Add("FirmaKodKraju")
        lTbFields.Add("FirmaStatusPodatnika")

        lTbFields.Add("QrCodeShow")
        lTbFields.Add("QrCodeTrescWezwPotw")
        lTbFields.Add("QrCodeTrescDokCzPowZbDok")
        lTbFields.Add("QrCodeOpis")

        lTbFields.Add("DokCzPowZbDokPodzialNaBudynki")
        lTbFields.Add("DokCzPowZbDokTytul")
        lTbFields.Add("DokCzPowZbDokOpisKwotyRazemPokaz")
        lTbFields.Add("DokCzPowZbDokOpisKwotyRazemUjemna")
        lTbFields.Add("DokCzPowZbDokOpisKwotyRazemDodatnia")
        lTbFields.Add("GlosEmailDaty")
        lTbFields.Add("GlosEmailTekst")
        lTbFields.Add("Ksef")
        lTbFields.Add("KsefSend")
        lTbFields.Add("KsefServiceName")
        lTbFields.Add("KsefServiceUrl")
        lTbFields.Add("KsefApp")

        lTbFields.Add("Zwolnienie")
        lTbFields.Add("ZwolnieniePrzepis")

    End Sub

    ''' <summary>
    ''' Parameters are added only for insert and update; other command types get only what the base
    ''' class adds. Enum and Yes/No values are passed as they are, so the columns store their
    ''' numeric values.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@InnerId", mvarInnerId))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaKsOdsetekMa", mvarKontoKsOdsetekMa.NrKonta))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaPozaOdsetekMa", mvarKontoPozaOdsetekMa.NrKonta))

                ' A missing VAT type or an Id of zero or less is stored as NULL, which
                ' FillObjectFromDb turns back into an empty CTypVat.
                If Not IsNothing(mvarTypVatDokumentowCzynszowych) Then
                    If mvarTypVatDokumentowCzynszowych.Id > 0 Then
                        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuVatDokumentowCzynszowych", mvarTypVatDokumentowCzynszowych.Id))
                    Else
                        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuVatDokumentowCzynszowych", DBNull.Value))
                    End If
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuVatDokumentowCzynszowych", DBNull.Value))
                End If

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Auto45", mvarAuto45))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DbVersion", mvarDbVersion))

#Region "Nazwa powierzchni"
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NazwaPowierzchni", mvarNazwaPowierzchni))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NazwaPowierzchniDod", mvarNazwaPowierzchniDod))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NazwaPowierzchniDod2", mvarNazwaPowierzchniDod2))
#End Region

#Region "Adres firmy"
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaNazwa", mvarFirmaNazwa))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaNip", mvarFirmaNip))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaRegon", mvarFirmaRegon))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaPkd", FirmaPkd))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaKrs", FirmaKrs))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaKraj", mvarFirmaKraj))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaWojewodztwo", mvarFirmaWojewodztwo))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaPowiat", mvarFirmaPowiat))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaGmina", mvarFirmaGmina))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaUlica", mvarFirmaUlica))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaNrDomu", mvarFirmaNrDomu))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaNrLokalu", mvarFirmaNrLokalu))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaMiejscowosc", mvarFirmaMiejscowosc))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaKodPocztowy", mvarFirmaKodPocztowy))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaPoczta", mvarFirmaPoczta))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaTelefon", mvarFirmaTelefon))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaTelefonPod", mvarFirmaTelefonPod))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaEMail", mvarFirmaEMail))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaWww", mvarFirmaWww))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaUrzadSkarbowy", mvarFirmaUrzadSkarbowy))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaUrzadSkarbowyKod", mvarFirmaUrzadSkarbowyKod))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaVat", mvarFirmaVat))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaVatTypOkresu", mvarFirmaVatTypOkresu))
#End Region

#Region "Bramka SMS"
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@EmailToSmsAdresBramki", mvarEmailToSmsAdresBramki))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@EmailToSmsUserName", mvarEmailToSmsUserName))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@EmailToSmsUserPwd", mvarEmailToSmsUserPwd))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@EmailToSmsParams", mvarEmailToSmsParams))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@EmailToSmsOperator", mvarEmailToSmsOperator))
#End Region

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKonta2XXEksport", NrKonta2XXEksport))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@PowierzchniaLokalu", PowierzchniaLokalu))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaPrefiksPodatnika", FirmaPrefiksPodatnika))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaNrEORI", FirmaNrEORI))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaKodKraju", FirmaKodKraju))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FirmaStatusPodatnika", FirmaStatusPodatnika))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@QrCodeShow", QrCodeShow))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@QrCodeTrescWezwPotw", QrCodeTrescWezwPotw))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@QrCodeTrescDokCzPowZbDok", QrCodeTrescDokCzPowZbDok))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@QrCodeOpis", QrCodeOpis))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DokCzPowZbDokPodzialNaBudynki", DokCzPowZbDokPodzialNaBudynki))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DokCzPowZbDokTytul", DokCzPowZbDokTytul))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DokCzPowZbDokOpisKwotyRazemPokaz", DokCzPowZbDokOpisKwotyRazemPokaz))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DokCzPowZbDokOpisKwotyRazemUjemna", DokCzPowZbDokOpisKwotyRazemUjemna))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DokCzPowZbDokOpisKwotyRazemDodatnia", DokCzPowZbDokOpisKwotyRazemDodatnia))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@GlosEmailDaty", GlosEmailDaty))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@GlosEmailTekst", GlosEmailTekst))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Ksef", Ksef))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KsefSend", KsefSend))

                ' The service object is split into name and URL columns; FillObjectFromDb joins
                ' them again through the CKsefService constructor.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KsefServiceName", KsefService.Name))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KsefServiceUrl", KsefService.Url))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KsefApp", KsefApp))

                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Zwolnienie", Zwolnienie))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ZwolnieniePrzepis", ZwolnieniePrzepis))

        End Select

    End Sub

    ''' <summary>
    ''' Apart from the VAT type id, every column is assigned directly, so each one is expected to
    ''' hold a non-NULL value of a type convertible to its field.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        Call MyBase.FillObjectFromDb(lObjRow)

        mvarInnerId = lObjRow("InnerId")

        ' Each account is rebuilt against the current Db and looked up by its stored number,
        ' replacing the unbound instance created at field initialization.
        mvarKontoKsOdsetekMa = New CKonto(Db)
        Call mvarKontoKsOdsetekMa.FillNrKonta(lObjRow("NrKontaKsOdsetekMa"))

        mvarKontoPozaOdsetekMa = New CKontoPozaksiegowe(Db)
        Call mvarKontoPozaOdsetekMa.FillNrKonta(lObjRow("NrKontaPozaOdsetekMa"))

        ' Both branches create a fresh CTypVat bound to Db; only a non-NULL id fills it, so
        ' callers can test Id instead of checking for Nothing.
        If Not IsDBNull(lObjRow("IdTypuVatDokumentowCzynszowych")) Then
            mvarTypVatDokumentowCzynszowych = New CTypVat(Db)
            mvarTypVatDokumentowCzynszowych.Fill(lObjRow("IdTypuVatDokumentowCzynszowych"))
        Else
            mvarTypVatDokumentowCzynszowych = New CTypVat(Db)
        End If

        mvarAuto45 = lObjRow("Auto45")

        mvarDbVersion = lObjRow("DbVersion")

#Region "Nazwa powierzchni"
        mvarNazwaPowierzchni = lObjRow("NazwaPowierzchni")
        mvarNazwaPowierzchniDod = lObjRow("NazwaPowierzchniDod")
        mvarNazwaPowierzchniDod2 = lObjRow("NazwaPowierzchniDod2")
#End Region

#Region "Adres firmy"
        mvarFirmaNazwa = lObjRow("FirmaNazwa")
        mvarFirmaNip = lObjRow("FirmaNip")
        mvarFirmaRegon = lObjRow("FirmaRegon")
        FirmaKrs = lObjRow("FirmaKrs")
        FirmaPkd = lObjRow("FirmaPkd")

        mvarFirmaKraj = lObjRow("FirmaKraj")
        mvarFirmaWojewodztwo = lObjRow("FirmaWojewodztwo")
        mvarFirmaPowiat = lObjRow("FirmaPowiat")
        mvarFirmaGmina = lObjRow("FirmaGmina")
        mvarFirmaUlica = lObjRow("FirmaUlica")
        mvarFirmaNrDomu = lObjRow("FirmaNrDomu")
        mvarFirmaNrLokalu = lObjRow("FirmaNrLokalu")
        mvarFirmaMiejscowosc = lObjRow("FirmaMiejscowosc")
        mvarFirmaKodPocztowy = lObjRow("FirmaKodPocztowy")
        mvarFirmaPoczta = lObjRow("FirmaPoczta")

        mvarFirmaTelefon = lObjRow("FirmaTelefon")
        mvarFirmaTelefonPod = lObjRow("FirmaTelefonPod")
        mvarFirmaEMail = lObjRow("FirmaEMail")
        mvarFirmaWww = lObjRow("FirmaWww")

        mvarFirmaUrzadSkarbowy = lObjRow("FirmaUrzadSkarbowy")
        mvarFirmaUrzadSkarbowyKod = lObjRow("FirmaUrzadSkarbowyKod")

        mvarFirmaVat = lObjRow("FirmaVat")
        mvarFirmaVatTypOkresu = lObjRow("FirmaVatTypOkresu")
#End Region

#Region "Bramka Sms"
        mvarEmailToSmsAdresBramki = lObjRow("EmailToSmsAdresBramki")
        mvarEmailToSmsUserName = lObjRow("EmailToSmsUserName")
        mvarEmailToSmsUserPwd = lObjRow("EmailToSmsUserPwd")
        mvarEmailToSmsParams = lObjRow("EmailToSmsParams")
        mvarEmailToSmsOperator = lObjRow("EmailToSmsOperator")
#End Region

        NrKonta2XXEksport = lObjRow("NrKonta2XXEksport")

        PowierzchniaLokalu = lObjRow("PowierzchniaLokalu")

        FirmaPrefiksPodatnika = lObjRow("FirmaPrefiksPodatnika")
        FirmaNrEORI = lObjRow("FirmaNrEORI")
        FirmaKodKraju = lObjRow("FirmaKodKraju")
        FirmaStatusPodatnika = lObjRow("FirmaStatusPodatnika")
        QrCodeShow = lObjRow("QrCodeShow")
        ' Unlike the fields below, this title has no empty-string guard, so an empty stored value
        ' replaces the "Opłaty" default; the property setter then truncates anything longer to 32
        ' characters.
        QrCodeTrescWezwPotw = lObjRow("QrCodeTrescWezwPotw")

        ' An empty stored value leaves the default in place: a blank column keeps "Opłaty" rather
        ' than an empty QR title.
        If lObjRow("QrCodeTrescDokCzPowZbDok") <> "" Then
            QrCodeTrescDokCzPowZbDok = lObjRow("QrCodeTrescDokCzPowZbDok")
        End If

        If lObjRow("QrCodeOpis") <> "" Then
            QrCodeOpis = lObjRow("QrCodeOpis")
        End If

        DokCzPowZbDokPodzialNaBudynki = lObjRow("DokCzPowZbDokPodzialNaBudynki")
        If lObjRow("DokCzPowZbDokTytul") <> "" Then
            DokCzPowZbDokTytul = lObjRow("DokCzPowZbDokTytul")
        End If
        DokCzPowZbDokOpisKwotyRazemPokaz = lObjRow("DokCzPowZbDokOpisKwotyRazemPokaz")
        If lObjRow("DokCzPowZbDokOpisKwotyRazemUjemna") <> "" Then
            DokCzPowZbDokOpisKwotyRazemUjemna = lObjRow("DokCzPowZbDokOpisKwotyRazemUjemna")
        End If
        If lObjRow("DokCzPowZbDokOpisKwotyRazemDodatnia") <> "" Then
            DokCzPowZbDokOpisKwotyRazemDodatnia = lObjRow("DokCzPowZbDokOpisKwotyRazemDodatnia")
        End If
        GlosEmailDaty = lObjRow("GlosEmailDaty")
        GlosEmailTekst = lObjRow("GlosEmailTekst")

        Ksef = lObjRow("Ksef")
        KsefSend = lObjRow("KsefSend")
        ' Replaces the instance created at field initialization with one built from the stored
        ' name and URL.
        KsefService = New CKsefService(lObjRow("KsefServiceName"), lObjRow("KsefServiceUrl"))
        KsefApp = lObjRow("KsefApp")

        Zwolnienie = lObjRow("Zwolnienie")
        ZwolnieniePrzepis = lObjRow("ZwolnieniePrzepis")

    End Sub

    ''' <summary>
    ''' Fills the given object with any row whose Id is not -1 and returns that same instance on
    ''' success, or Nothing when no row matches. The argument is changed either way.
    ''' </summary>
    Friend Function GetAnyDbObject(ByVal lObjDbObject As CBaseDbObject) As CBaseDbObject

        GetAnyDbObject = Nothing

        If lObjDbObject.FillByAny("Id <> -1").BResult Then
            GetAnyDbObject = lObjDbObject
        End If

    End Function

    ''' <summary>
    ''' Item ids and positions both run 0 to 3, so the selected index equals the enum value. Because
    ''' Items.Clear() leaves nothing selected, a value outside the enum ends with no selection.
    ''' </summary>
    Friend Sub FillCboZwolnienie(ByVal lObjCbo As ComboBox, ByVal lSelected As EZwolnienie)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Brak"))
        lObjCbo.Items.Add(New CListItem(1, "Przepis ustawy albo aktu wydanego na podstawie ustawy"))
        lObjCbo.Items.Add(New CListItem(2, "Przepis dyrektywy 2006/112/WE"))
        lObjCbo.Items.Add(New CListItem(3, "Inna podstawa prawna"))

        Select Case lSelected
            Case EZwolnienie.Brak
                lObjCbo.SelectedIndex = 0
            Case EZwolnienie.PrzepisUstawy
                lObjCbo.SelectedIndex = 1
            Case EZwolnienie.PrzepisDyrektywy
                lObjCbo.SelectedIndex = 2
            Case EZwolnienie.InnaPodstawa
                lObjCbo.SelectedIndex = 3
        End Select
    End Sub

    ''' <summary>
    ''' Builds the two period items with ids 0 and 1 and selects the one matching lSelected; any
    ''' other value leaves no item selected.
    ''' </summary>
    Friend Sub FillCboTypOkresuVat(ByVal lObjCbo As ComboBox, ByVal lSelected As eTypOkresuVat)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Miesięcznie"))
        lObjCbo.Items.Add(New CListItem(1, "Kwartalnie"))

        Select Case lSelected
            Case eTypOkresuVat.Miesiac
                lObjCbo.SelectedIndex = 0
            Case eTypOkresuVat.Kwartal
                lObjCbo.SelectedIndex = 1
        End Select
    End Sub

    ''' <summary>
    ''' Item ids are 1 to 3, following the enum, while positions are 0 to 2, so the selected index
    ''' is the enum value minus one; PowierzchniaDod, value 2, selects index 1.
    ''' </summary>
    Friend Sub FillCboPowierzchniaLokalu(ByVal lObjCbo As ComboBox, ByVal lSelected As EPowierzchniaLokalu)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(1, "Powierzchnia podstawowa"))
        lObjCbo.Items.Add(New CListItem(2, "Powierzchnia dod."))
        lObjCbo.Items.Add(New CListItem(3, "Powierzchnia dod. 2"))

        Select Case lSelected
            Case EPowierzchniaLokalu.Powierzchnia
                lObjCbo.SelectedIndex = 0
            Case EPowierzchniaLokalu.PowierzchniaDod
                lObjCbo.SelectedIndex = 1
            Case EPowierzchniaLokalu.PowierzchniaDod2
                lObjCbo.SelectedIndex = 2
        End Select
    End Sub

    ''' <summary>
    ''' Item ids and positions run 0 to 4, matching EStatusPodatnika, so index equals the enum
    ''' value; an unknown value leaves nothing selected after the clear.
    ''' </summary>
    Friend Sub FillCboStatusPodatnika(ByVal lObjCbo As ComboBox, ByVal lSelected As EStatusPodatnika)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Brak"))
        lObjCbo.Items.Add(New CListItem(1, "Podatnik znajdujący się w stanie likwidacji"))
        lObjCbo.Items.Add(New CListItem(2, "Podatnik, który jest w trakcie postępowania restrukturyzacyjnego"))
        lObjCbo.Items.Add(New CListItem(3, "Podatnik znajdujący się w stanie upadłości"))
        lObjCbo.Items.Add(New CListItem(4, "Przedsiębiorstwo w spadku"))

        Select Case lSelected
            Case EStatusPodatnika.Brak
                lObjCbo.SelectedIndex = 0
            Case EStatusPodatnika.Likwidacja
                lObjCbo.SelectedIndex = 1
            Case EStatusPodatnika.Restrukturyzacja
                lObjCbo.SelectedIndex = 2
            Case EStatusPodatnika.Upadlosc
                lObjCbo.SelectedIndex = 3
            Case EStatusPodatnika.WSpadku
                lObjCbo.SelectedIndex = 4
        End Select
    End Sub

    ''' <summary>
    ''' Succeeds only when address, user name and password are all non-empty and the operator is
    ''' above zero. For example, a user name with an empty password returns a failed CRet whose
    ''' message points to the configuration screen.
    ''' </summary>
    Friend Function IsCfgOk_EmailToSms() As CRet

        IsCfgOk_EmailToSms = New CRet

        If EmailToSmsAdresBramki <> "" And EmailToSmsUserName <> "" And EmailToSmsUserPwd <> "" And EmailToSmsOperator > 0 Then
            IsCfgOk_EmailToSms = New CRet()
        Else
            IsCfgOk_EmailToSms = New CRet(False, "Zła lub brak konfiguracji bramki SMS. Ustawienia -> Konfiguracja ")
        End If

    End Function

    ''' <summary>
    ''' Adds one error entry to the caller's CRet for each missing company field and never clears
    ''' entries already in it. Each value is trimmed first, so whitespace-only input counts as
    ''' missing. Telephone, e-mail, web address and flat number are not checked.
    ''' </summary>
    Public Sub ValidateFirma(ByRef lObjRet As CRet)
        If Trim(FirmaNazwa) = "" Then
            Call lObjRet.AddInfoItemBlad("Brak nazwy firmy!")
        End If

        If Trim(FirmaNip) = "" Then
            Call lObjRet.AddInfoItemBlad("Brak NIP firmy!")
        End If
        If Trim(FirmaPkd) = "" Then
            Call lObjRet.AddInfoItemBlad("Brak PKD firmy!")
        End If
        If Trim(FirmaRegon) = "" Then
            Call lObjRet.AddInfoItemBlad("Brak REGON firmy!")
        End If


        If Trim(FirmaKraj) = "" Then
            Call lObjRet.AddInfoItemBlad("Brak kraju w adresie firmy!")
        End If
        If Trim(FirmaWojewodztwo) = "" Then
            Call lObjRet.AddInfoItemBlad("Brak województwa w adresie firmy!")
        End If
        If Trim(FirmaPowiat) = "" Then
            Call lObjRet.AddInfoItemBlad("Brak powiatu w adresie firmy!")
        End If
        If Trim(FirmaGmina) = "" Then
            Call lObjRet.AddInfoItemBlad("Brak gminy w adresie firmy!")
        End If
        If Trim(FirmaUlica) = "" Then
            Call lObjRet.AddInfoItemBlad("Brak ulicy w adresie firmy!")
        End If
        If Trim(FirmaNrDomu) = "" Then
            Call lObjRet.AddInfoItemBlad("Brak numeru domu w adresie firmy!")
        End If
        If Trim(FirmaMiejscowosc) = "" Then
            Call lObjRet.AddInfoItemBlad("Brak miejscowości w adresie firmy!")
        End If
        ' The postal code must be exactly six characters after trimming, so "00-950" passes while
        ' "00950" or an empty value is reported as missing.
        If Len(Trim(FirmaKodPocztowy)) <> 6 Then
            Call lObjRet.AddInfoItemBlad("Brak kodu pocztowego w adresie firmy!")
        End If
        If Trim(FirmaPoczta) = "" Then
            Call lObjRet.AddInfoItemBlad("Brak poczty w adresie firmy!")
        End If
    End Sub

#Region "Propertisy"
    Friend Property TypVatDokumentowCzynszowych() As CTypVat
        Get
            TypVatDokumentowCzynszowych = mvarTypVatDokumentowCzynszowych
        End Get
        Set(ByVal Value As CTypVat)
            mvarTypVatDokumentowCzynszowych = Value
        End Set
    End Property

    Friend Property Auto45() As CApp.YesNo
        Get
            Auto45 = mvarAuto45
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarAuto45 = Value
        End Set
    End Property

    Friend Property NazwaPowierzchni() As String
        Get
            NazwaPowierzchni = mvarNazwaPowierzchni
        End Get
        Set(ByVal Value As String)
            mvarNazwaPowierzchni = Value
        End Set
    End Property

    Friend Property NazwaPowierzchniDod() As String
        Get
            NazwaPowierzchniDod = mvarNazwaPowierzchniDod
        End Get
        Set(ByVal Value As String)
            mvarNazwaPowierzchniDod = Value
        End Set
    End Property

    Friend Property NazwaPowierzchniDod2() As String
        Get
            NazwaPowierzchniDod2 = mvarNazwaPowierzchniDod2
        End Get
        Set(ByVal Value As String)
            mvarNazwaPowierzchniDod2 = Value
        End Set
    End Property

    Friend Property DbVersion() As String
        Get
            DbVersion = mvarDbVersion
        End Get
        Set(ByVal Value As String)
            mvarDbVersion = Value
        End Set
    End Property

    Friend ReadOnly Property DbVersionCorrect() As Boolean
        Get
            DbVersionCorrect = (DbVersion = "" Or DbVersion = Application.ProductVersion)
        End Get
    End Property

    Friend ReadOnly Property DbVersionStatus() As eDbVersionStatus
        Get
            DbVersionStatus = eDbVersionStatus.Nieznana

            If DbVersion <> "" Then
                Dim lTbV() As String = Split(DbVersion, ".")
                Dim lTbVApp() As String = Split(Application.ProductVersion, ".")
                Dim i, lUBound As Integer
                ' The loop limit is the smaller upper bound, so neither array is indexed past its
                ' end when the versions have different part counts.
                If lTbVApp.GetUpperBound(0) < lTbV.GetUpperBound(0) Then
                    lUBound = lTbVApp.GetUpperBound(0)
                Else
                    lUBound = lTbV.GetUpperBound(0)
                End If

                Try
                    For i = 0 To lUBound
                        If CInt(lTbVApp(i)) = CInt(lTbV(i)) Then
                            DbVersionStatus = eDbVersionStatus.Zgodna
                        ElseIf CInt(lTbVApp(i)) > CInt(lTbV(i)) Then
                            DbVersionStatus = eDbVersionStatus.Starsza
                        ElseIf CInt(lTbVApp(i)) < CInt(lTbV(i)) Then
                            DbVersionStatus = eDbVersionStatus.Nowsza
                        End If
                        ' The first differing part decides the result; later parts are not looked
                        ' at once Starsza or Nowsza is set.
                        If DbVersionStatus = eDbVersionStatus.Starsza Or DbVersionStatus = eDbVersionStatus.Nowsza Then _
                        Exit For
                    Next
                Catch ex As Exception
                    DbVersionStatus = eDbVersionStatus.Blad
                End Try
            End If
        End Get
    End Property

    ''' <summary>
    ''' Reads ProcentOdliczenia for the tbTypyVat row whose TypPod is the enum's numeric value and
    ''' turns the percentage into a fraction; 40 gives 0.4. When the scalar call returns Nothing,
    ''' the Decimal result becomes 0.
    ''' </summary>
    Public Function GetWspolczynnikOdliczeniaVat() As Decimal
        Dim lNum As Object
        lNum = Db.ExecuteScalar("SELECT ProcentOdliczenia FROM tbTypyVat WHERE TypPod = " & CTypVat.eTypPod.ZakupSrTrwZwZeSprzZwIOp)
        If Not IsNothing(lNum) Then
            GetWspolczynnikOdliczeniaVat = lNum / 100
        Else
            GetWspolczynnikOdliczeniaVat = Nothing
        End If
    End Function

    Friend Property FirmaNazwa() As String
        Get
            FirmaNazwa = mvarFirmaNazwa
        End Get
        Set(ByVal Value As String)
            mvarFirmaNazwa = Value
        End Set
    End Property

    Friend Property FirmaNip() As String
        Get
            FirmaNip = mvarFirmaNip
        End Get
        Set(ByVal Value As String)
            mvarFirmaNip = Value
        End Set
    End Property

    Friend Property FirmaRegon() As String
        Get
            FirmaRegon = mvarFirmaRegon
        End Get
        Set(ByVal Value As String)
            mvarFirmaRegon = Value
        End Set
    End Property


    Friend Property FirmaKraj() As String
        Get
            FirmaKraj = mvarFirmaKraj
        End Get
        Set(ByVal Value As String)
            mvarFirmaKraj = Value
        End Set
    End Property

    Friend Property FirmaWojewodztwo() As String
        Get
            FirmaWojewodztwo = mvarFirmaWojewodztwo
        End Get
        Set(ByVal Value As String)
            mvarFirmaWojewodztwo = Value
        End Set
    End Property

    Friend Property FirmaPowiat() As String
        Get
            FirmaPowiat = mvarFirmaPowiat
        End Get
        Set(ByVal Value As String)
            mvarFirmaPowiat = Value
        End Set
    End Property

    Friend Property FirmaGmina() As String
        Get
            FirmaGmina = mvarFirmaGmina
        End Get
        Set(ByVal Value As String)
            mvarFirmaGmina = Value
        End Set
    End Property

    Friend Property FirmaUlica() As String
        Get
            FirmaUlica = mvarFirmaUlica
        End Get
        Set(ByVal Value As String)
            mvarFirmaUlica = Value
        End Set
    End Property

    Friend Property FirmaNrDomu() As String
        Get
            FirmaNrDomu = mvarFirmaNrDomu
        End Get
        Set(ByVal Value As String)
            mvarFirmaNrDomu = Value
        End Set
    End Property

    Friend Property FirmaNrLokalu() As String
        Get
            FirmaNrLokalu = mvarFirmaNrLokalu
        End Get
        Set(ByVal Value As String)
            mvarFirmaNrLokalu = Value
        End Set
    End Property
    Friend Property FirmaMiejscowosc() As String
        Get
            FirmaMiejscowosc = mvarFirmaMiejscowosc
        End Get
        Set(ByVal Value As String)
            mvarFirmaMiejscowosc = Value
        End Set
    End Property

    Friend Property FirmaKodPocztowy() As String
        Get
            FirmaKodPocztowy = mvarFirmaKodPocztowy
        End Get
        Set(ByVal Value As String)
            mvarFirmaKodPocztowy = Value
        End Set
    End Property

    Friend Property FirmaPoczta() As String
        Get
            FirmaPoczta = mvarFirmaPoczta
        End Get
        Set(ByVal Value As String)
            mvarFirmaPoczta = Value
        End Set
    End Property

    ''' <summary>
    ''' Joins street, "number/flat", postal code and post office with spaces. For example, "Długa",
    ''' "5", "2", "00-950", "Warszawa" gives "Długa 5/2 00-950 Warszawa". An empty house number with
    ''' a flat number gives "Długa/2 …", and Miejscowosc is not included.
    ''' </summary>
    Friend ReadOnly Property FirmaAdres() As String
        Get
            FirmaAdres = ""
            FirmaAdres = FirmaUlica
            If Trim(FirmaNrDomu) <> "" Then FirmaAdres = FirmaAdres & " " & Trim(FirmaNrDomu)
            If Trim(FirmaNrLokalu) <> "" Then FirmaAdres = FirmaAdres & "/" & Trim(FirmaNrLokalu)
            FirmaAdres = FirmaAdres & " " & FirmaKodPocztowy & " " & FirmaPoczta
        End Get
    End Property

    Friend Property FirmaTelefon() As String
        Get
            FirmaTelefon = mvarFirmaTelefon
        End Get
        Set(ByVal Value As String)
            mvarFirmaTelefon = Value
        End Set
    End Property

    Friend Property FirmaTelefonPod() As String
        Get
            FirmaTelefonPod = mvarFirmaTelefonPod
        End Get
        Set(ByVal Value As String)
            mvarFirmaTelefonPod = Value
        End Set
    End Property

    Friend Property FirmaEMail() As String
        Get
            FirmaEMail = mvarFirmaEMail
        End Get
        Set(ByVal Value As String)
            mvarFirmaEMail = Value
        End Set
    End Property

    Friend Property FirmaWww() As String
        Get
            FirmaWww = mvarFirmaWww
        End Get
        Set(ByVal Value As String)
            mvarFirmaWww = Value
        End Set
    End Property

    Friend Property FirmaUrzadSkarbowy() As String
        Get
            FirmaUrzadSkarbowy = mvarFirmaUrzadSkarbowy
        End Get
        Set(ByVal Value As String)
            mvarFirmaUrzadSkarbowy = Value
        End Set
    End Property

    Friend Property FirmaUrzadSkarbowyKod() As String
        Get
            FirmaUrzadSkarbowyKod = mvarFirmaUrzadSkarbowyKod
        End Get
        Set(ByVal Value As String)
            mvarFirmaUrzadSkarbowyKod = Value
        End Set
    End Property

    Friend Property FirmaVat() As CApp.YesNo
        Get
            FirmaVat = mvarFirmaVat
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarFirmaVat = Value
        End Set
    End Property

    Friend Property FirmaVatTypOkresu() As eTypOkresuVat
        Get
            FirmaVatTypOkresu = mvarFirmaVatTypOkresu
        End Get
        Set(ByVal Value As eTypOkresuVat)
            mvarFirmaVatTypOkresu = Value
        End Set
    End Property

    Friend Property EmailToSmsAdresBramki() As String
        Get
            EmailToSmsAdresBramki = mvarEmailToSmsAdresBramki
        End Get
        Set(ByVal Value As String)
            mvarEmailToSmsAdresBramki = Value
        End Set
    End Property

    Friend Property EmailToSmsUserName() As String
        Get
            EmailToSmsUserName = mvarEmailToSmsUserName
        End Get
        Set(ByVal Value As String)
            mvarEmailToSmsUserName = Value
        End Set
    End Property

    Friend Property EmailToSmsUserPwd() As String
        Get
            EmailToSmsUserPwd = mvarEmailToSmsUserPwd
        End Get
        Set(ByVal Value As String)
            mvarEmailToSmsUserPwd = Value
        End Set
    End Property

    Friend Property EmailToSmsParams() As String
        Get
            EmailToSmsParams = mvarEmailToSmsParams
        End Get
        Set(ByVal Value As String)
            mvarEmailToSmsParams = Value
        End Set
    End Property

    Friend Property EmailToSmsOperator() As eEmailToSmsOperator
        Get
            EmailToSmsOperator = mvarEmailToSmsOperator
        End Get
        Set(ByVal Value As eEmailToSmsOperator)
            mvarEmailToSmsOperator = Value
        End Set
    End Property

    ''' <summary>
    ''' Truncation happens on both get and set, so a longer value loaded into the backing field
    ''' still comes out at most 32 characters.
    ''' </summary>
    Friend Property QrCodeTrescWezwPotw() As String
        Get
            QrCodeTrescWezwPotw = Left(mvarQrCodeTrescWezwPotw, QrCodeLengthTytulWplaty)
        End Get
        Set(ByVal Value As String)
            mvarQrCodeTrescWezwPotw = Left(Value, QrCodeLengthTytulWplaty)
        End Set
    End Property

    ''' <summary>
    ''' Same 32-character limit as the other QR title, applied on read and write of the statement QR
    ''' title.
    ''' </summary>
    Friend Property QrCodeTrescDokCzPowZbDok() As String
        Get
            QrCodeTrescDokCzPowZbDok = Left(mvarQrCodeTrescDokCzPowZbDok, QrCodeLengthTytulWplaty)
        End Get
        Set(ByVal Value As String)
            mvarQrCodeTrescDokCzPowZbDok = Left(Value, QrCodeLengthTytulWplaty)
        End Set
    End Property
#End Region

End Class
