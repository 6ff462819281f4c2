''' <summary>
''' Carries a single Kolejnosc setting of type CBaseRozrachunekKonta.eRodzajPozycji.
''' </summary>
Public Class CRozrachunkiAutoParams
    ''' <summary>
    ''' Defaults to Najstarsza until a caller sets another value.
    ''' </summary>
    Private lKolejnosc As CBaseRozrachunekKonta.eRodzajPozycji = CBaseRozrachunekKonta.eRodzajPozycji.Najstarsza
    Public Property Kolejnosc() As CBaseRozrachunekKonta.eRodzajPozycji
        Get
            Return lKolejnosc
        End Get
        Set(ByVal Value As CBaseRozrachunekKonta.eRodzajPozycji)
            lKolejnosc = Value
        End Set
    End Property
End Class
