''' <summary>
''' Holds print options that callers set before printing and read back through plain properties.
''' These options are a date range, a CTekst and title, a PrintKind, balance and VAT flags with a
''' balance date, an owner/payer choice, a delivery choice, a CPozycjaSlownika and labels for a
''' total amount. None of the properties validates or converts a value, and none affects another, so
''' each reads back exactly what was last assigned. The defaults come from field initializers:
''' today's date for both range ends, Dokumenty, No for both flags, Wlasciciel, All, Nothing for the
''' dictionary entry, and a hidden total-amount label. DataSalda is seeded from
''' ObjApp.CurrentUser.Config.DataSystemowa, so that object chain must be reachable whenever an
''' instance is created.
''' </summary>
Public Class CPrintDokCzPowWl
#Region "Enums"
	Public Enum PrintKind
		Summary = 0
		Dokumenty = 1
	End Enum

    Public Enum ePlatnikWlasciciel
        Wlasciciel = 0
        Platnik = 1
    End Enum

    Public Enum eSposobDostarczenia
        Druk = 0
        Email = 1
        All = 2
    End Enum
#End Region

	''' <summary>
	''' Now.Date drops the time part, and it is evaluated once per instance, so both range ends
	''' start at midnight of the creation day.
	''' </summary>
	Private mvarDataOd As Date = Now.Date
	Private mvarDataDo As Date = Now.Date

	''' <summary>
	''' A new CTekst is created per instance, so Tekst is not Nothing unless a caller assigns
	''' Nothing.
	''' </summary>
	Private mvarTekst As New CTekst
	Private mvarTytul As String = ""

	Private mvarTypWydruku As PrintKind = PrintKind.Dokumenty

	Private mvarSalda As CApp.YesNo = CApp.YesNo.No
	''' <summary>
	''' The balance date is copied when the instance is created; later changes to the user's config
	''' do not reach an existing instance.
	''' </summary>
	Private mvarDataSalda As Date = ObjApp.CurrentUser.Config.DataSystemowa

	Private mvarVat As CApp.YesNo = CApp.YesNo.No

	Private mvarPlatnikWlasciciel As ePlatnikWlasciciel = ePlatnikWlasciciel.Wlasciciel

	Private mvarSposobDostarczenia As eSposobDostarczenia = eSposobDostarczenia.All

	''' <summary>
	''' Stays Nothing until assigned, so readers of PozycjaSlownika must handle Nothing.
	''' </summary>
	Private mvarPozycjaSlownika As CPozycjaSlownika = Nothing
    ''' <summary>
    ''' The flag starts False, while the two label strings below already hold their default texts.
    ''' </summary>
    Private mvarOpisKwotyRazemPokaz As Boolean = False
    Private mvarOpisKwotyRazemUjemna As String = "(nadpłata)"
    Private mvarOpisKwotyRazemDodatnia As String = "(niedopłata)"

    Friend Property DataOd() As Date
        Get
            DataOd = mvarDataOd
        End Get
        Set(value As Date)
            mvarDataOd = value
        End Set
    End Property

    Friend Property DataDo() As Date
        Get
            DataDo = mvarDataDo
        End Get
        Set(value As Date)
            mvarDataDo = value
        End Set
    End Property

    Friend Property Tekst() As CTekst
        Get
            Tekst = mvarTekst
        End Get
        Set(value As CTekst)
            mvarTekst = value
        End Set
    End Property

    Friend Property Tytul() As String
        Get
            Tytul = mvarTytul
        End Get
        Set(value As String)
            mvarTytul = value
        End Set
    End Property

    ''' <summary>
    ''' PrintType is backed by mvarTypWydruku, whose name differs from the property name.
    ''' </summary>
    Friend Property PrintType() As PrintKind
        Get
            PrintType = mvarTypWydruku
        End Get
        Set(value As PrintKind)
            mvarTypWydruku = value
        End Set
    End Property

    Friend Property Salda() As CApp.YesNo
        Get
            Salda = mvarSalda
        End Get
        Set(value As CApp.YesNo)
            mvarSalda = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning DataSalda replaces the config-derived default for this instance only.
    ''' </summary>
    Friend Property DataSalda() As Date
        Get
            DataSalda = mvarDataSalda
        End Get
        Set(value As Date)
            mvarDataSalda = value
        End Set
    End Property

    Friend Property Vat() As CApp.YesNo
        Get
            Vat = mvarVat
        End Get
        Set(value As CApp.YesNo)
            mvarVat = value
        End Set
    End Property

    Friend Property PlatnikWlasciciel() As ePlatnikWlasciciel
        Get
            PlatnikWlasciciel = mvarPlatnikWlasciciel
        End Get
        Set(value As ePlatnikWlasciciel)
            mvarPlatnikWlasciciel = value
        End Set
    End Property

    Friend Property SposobDostarczenia() As eSposobDostarczenia
        Get
            SposobDostarczenia = mvarSposobDostarczenia
        End Get
        Set(value As eSposobDostarczenia)
            mvarSposobDostarczenia = value
        End Set
    End Property

    Friend Property PozycjaSlownika() As CPozycjaSlownika
        Get
            PozycjaSlownika = mvarPozycjaSlownika
        End Get
        Set(value As CPozycjaSlownika)
            mvarPozycjaSlownika = value
        End Set
    End Property

    Friend Property OpisKwotyRazemUjemna() As String
        Get
            OpisKwotyRazemUjemna = mvarOpisKwotyRazemUjemna
        End Get
        Set(value As String)
            mvarOpisKwotyRazemUjemna = value
        End Set
    End Property

    Friend Property OpisKwotyRazemDodatnia() As String
        Get
            OpisKwotyRazemDodatnia = mvarOpisKwotyRazemDodatnia
        End Get
        Set(value As String)
            mvarOpisKwotyRazemDodatnia = value
        End Set
    End Property

    Friend Property OpisKwotyRazemPokaz() As Boolean
        Get
            OpisKwotyRazemPokaz = mvarOpisKwotyRazemPokaz
        End Get
        Set(value As Boolean)
            mvarOpisKwotyRazemPokaz = value
        End Set
    End Property

End Class
