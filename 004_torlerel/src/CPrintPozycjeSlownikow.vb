Public Class CPrintPozycjeSlownikow

  'Obiekty reprezentujacy elementy wydruku
  Public Enum eZakresDanych
    PozycjaSlownika = 1
    Slownik = 2
    WybranePozycje = 3
  End Enum

  ''' <summary>
  ''' The whole dictionary is printed unless another range is chosen.
  ''' </summary>
  Friend ZakresDanych As eZakresDanych = eZakresDanych.Slownik 'def.
  ''' <summary>
  ''' A Visual Basic Collection, indexed from 1 rather than 0.
  ''' </summary>
  Friend WybranePozycjeColl As New Collection
  Friend Slownik As New CSlownik 'obiekt slownika
  Friend PozycjaSlownika As New CPozycjaSlownika 'obiekt pozycji slownika

End Class
