''' <summary>
''' Public fields hold settings: GlobalConfig from the constructor, PlatnikWlasciciel defaulting to
''' Wlasciciel, Salda off, and DataSalda read from the current user's DataSystemowa each time an
''' instance is created.
''' </summary>
Public Class CPrintDokCzPowZb
  Public GlobalConfig As CGlobalConfig
  Public Enum ePlatnikWlasciciel
    Wlasciciel
    Platnik
  End Enum
  Public PlatnikWlasciciel As ePlatnikWlasciciel = ePlatnikWlasciciel.Wlasciciel
  Public Tekst As New CTekst
  Public Tytul As String = ""
  Public PozycjaSlownika As CPozycjaSlownika
  Public Salda As CApp.YesNo = CApp.YesNo.No
  Public DataSalda As DateTime = ObjApp.CurrentUser.Config.DataSystemowa
  Public Sub New(lGlobalConfig As CGlobalConfig)
    GlobalConfig = lGlobalConfig
  End Sub
End Class
