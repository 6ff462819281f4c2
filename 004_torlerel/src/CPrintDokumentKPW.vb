''' <summary>
''' Three plain parameter holders for printing, each carrying a date range, a text object and option
''' values, with no logic beyond storing what callers set. CPrintRozrCzZestBank wraps its values in
''' properties, while the other two expose public or Friend fields directly. Only
''' CPrintDokCzPowZbDok and CPrintDokRozlPow take a CGlobalConfig in their constructors, and they
''' use it to replace some defaults. Callers fill the remaining fields before passing the object on.
''' </summary>
Public Class CPrintRozrCzZestBank
    Public Enum eWystawca
        PodmiotEwidencji
        WlascicielLicencji
    End Enum

    Private mvarDataOd As Date = Now.Date
    Private mvarDataDo As Date = Now.Date
    Private mvarTekst As New CTekst
    Private mvarWystawca As eWystawca = eWystawca.WlascicielLicencji
    Private mvarCollKonta As New Collection

    Friend Property DataOd As Date
        Get
            Return Me.mvarDataOd
        End Get
        Set(ByVal value As Date)
            Me.mvarDataOd = value
        End Set
    End Property

    Friend Property DataDo As Date
        Get
            Return Me.mvarDataDo
        End Get
        Set(ByVal value As Date)
            Me.mvarDataDo = value
        End Set
    End Property

    Friend Property Tekst As CTekst
        Get
            Return Me.mvarTekst
        End Get
        Set(ByVal Value As CTekst)
            Me.mvarTekst = Value
        End Set
    End Property

    Friend Property Wystawca As eWystawca
        Get
            Return Me.mvarWystawca
        End Get
        Set(ByVal value As eWystawca)
            mvarWystawca = value
        End Set
    End Property

    Friend Property Konta As Collection
        Get
            Return Me.mvarCollKonta
        End Get
        Set(ByVal value As Collection)
            Me.mvarCollKonta = value
        End Set
    End Property

End Class

Public Class CPrintDokCzPowZbDok

    Public DataOd As Date = Now.Date
    Public DataDo As Date = Now.Date

    Public Budynek As CBudynek = Nothing
    Public Osiedle As COsiedle = Nothing
    Public TypLokalu As CTypLokalu = Nothing

    Public Tekst As New CTekst
    Public Tytul As String = ""

    Public PozycjaSlownika As CPozycjaSlownika = Nothing

    Public Salda As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' This initializer runs when the object is created, before the constructor body, so it reads
    ''' the global application user rather than the CGlobalConfig passed to New. MdlMain.ObjApp must
    ''' already hold a current user, or construction fails.
    ''' </summary>
    Public DataSalda As Date = MdlMain.ObjApp.CurrentUser.Config.DataSystemowa

    Public Enum EOdbiorcy
        All
        Print
        Email
    End Enum
    Public Odbiorcy As EOdbiorcy = EOdbiorcy.Print

    Public GlobalConfig As CGlobalConfig

    Public Sub New(ByVal lGlobalConfig As CGlobalConfig)
        GlobalConfig = lGlobalConfig
        Me.Tytul = GlobalConfig.DokCzPowZbDokTytul
        ' Overrides the Now.Date initializers above, setting the range to the month bounds that
        ' CApp.MinDateOfMonth and CApp.MaxDateOfMonth return for the configured system date.
        Me.DataOd = CApp.MinDateOfMonth(lGlobalConfig.CurrentUser.Config.DataSystemowa)
        Me.DataDo = CApp.MaxDateOfMonth(lGlobalConfig.CurrentUser.Config.DataSystemowa)
    End Sub

End Class

Public Class CPrintDokRozlPow

    Friend PrintSalda As CApp.YesNo = CApp.YesNo.No

    ''' <summary>
    ''' Now keeps the time of day, but the constructor always replaces this value with the caller's
    ''' date.
    ''' </summary>
    Public DataSalda As Date = Now

    Friend PrintRaporty As CApp.YesNo = CApp.YesNo.No

    Friend Raporty As Collection

    Friend Rozliczenie As CRozliczenie

    Friend Tekst As New CTekst

    Friend DokumentRozliczenia As CDokumentRozliczenia

    Public ZakresOdbiorcow As CApp.EZakresOdbiorcow = CApp.EZakresOdbiorcow.All
    Public GlobalConfig As CGlobalConfig

    Public Sub New(lGlobalConfig As CGlobalConfig, lDataSalda As Date)
        GlobalConfig = lGlobalConfig
        DataSalda = lDataSalda
    End Sub

End Class
