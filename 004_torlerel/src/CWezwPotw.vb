''' <summary>
''' Carries the settings for producing a text of one CTekst type, which is fixed by the constructor
''' and read-only afterwards; the WezwanieDoZaplaty default is always overwritten. Besides Typ it
''' holds the CTekst itself, Tytul, the Odsetki and KartotekaKonta switches, a Destination of
''' Printer or Email (default Printer), and PominNieAktywne. Data is captured from
''' ObjApp.DataSystemowa when the instance is created, not when it is used. There is no logic beyond
''' storing these values.
''' </summary>
Public Class CWezwPotw

    Private mvarTekst As New CTekst
    Private mvarTytul As String = ""
    Private mvarOdsetki As Boolean = False
    Private mvarTyp As CTekst.eTypTekstu = CTekst.eTypTekstu.WezwanieDoZaplaty
    Private mvarKartotekaKonta As Boolean = False
    Public Data As DateTime = ObjApp.DataSystemowa

    Public Enum eDestination
        Printer = 0
        Email = 1
    End Enum

    Public Destination As eDestination = eDestination.Printer
    Public PominNieAktywne As Boolean = False

    Friend Sub New(ByVal lTyp As CTekst.eTypTekstu)
        mvarTyp = lTyp
    End Sub

    Friend Sub New(ByVal lTyp As CTekst.eTypTekstu, ByVal lDestination As eDestination)
        mvarTyp = lTyp
        Destination = lDestination
    End Sub

    Friend ReadOnly Property Typ() As CTekst.eTypTekstu
        Get
            Return mvarTyp
        End Get
    End Property

    Friend Property Tekst() As CTekst
        Get
            Return mvarTekst
        End Get
        Set(ByVal Value As CTekst)
            mvarTekst = Value
        End Set
    End Property

    Friend Property Tytul() As String
        Get
            Return mvarTytul
        End Get
        Set(ByVal Value As String)
            mvarTytul = Value
        End Set
    End Property

    Friend Property Odsetki() As Boolean
        Get
            Return mvarOdsetki
        End Get
        Set(ByVal Value As Boolean)
            mvarOdsetki = Value
        End Set
    End Property

    Friend Property KartotekaKonta() As Boolean
        Get
            Return mvarKartotekaKonta
        End Get
        Set(ByVal Value As Boolean)
            mvarKartotekaKonta = Value
        End Set
    End Property

End Class
