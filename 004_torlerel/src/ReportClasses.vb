' Defines option holders for two reports. The first needs a global configuration passed to its
' constructor, and its balance date defaults to ObjApp.DataSystemowa. The second has three flags,
' all false by default.
Imports PVClassExtensions
Public Class CPrintDokRozlPowZb
  Friend PrintSalda As CApp.YesNo = CApp.YesNo.No
  Friend DataSalda As DateTime = ObjApp.DataSystemowa
  Friend Tekst As New CTekst
  Friend Budynek As CBudynek
  Public GlobalConfig As CGlobalConfig
  Public ZakresOdbiorcow As CApp.EZakresOdbiorcow = CApp.EZakresOdbiorcow.TylkoOdbiorcyWydrukow
  Public Sub New(ByVal lGlobalConfig As CGlobalConfig)
    GlobalConfig = lGlobalConfig
  End Sub
End Class

#Region " Wydruk - Obroty i salda "
Public Class CPrintObrotySalda

  Public TylkoZZapisami As Boolean = False
  Public Konto As CKonto
  Public ObrNarBezBo As Boolean = False
  Public BoSaldami As Boolean = False

End Class
#End Region
