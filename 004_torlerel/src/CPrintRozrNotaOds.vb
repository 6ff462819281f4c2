' Holds the scope, defaulting to a selected note, and the account for this report.
Imports PVClassExtensions
Public Class CPrintRozrNotaOds
  Friend Zakres As CBaseReportRozrNotaOds.eZakres = CBaseReportRozrNotaOds.eZakres.WybranaNota
  Friend Konto As CKonto = Nothing
End Class
