''' <summary>
''' Two thin subclasses of the balance report that differ only in the report name they pass with the
''' print options.
''' </summary>
Public Class CReportDokRozlPowSaldaRapVat
  Inherits CReportDokRozlPowSaldaRap

  Public Sub New(lPrintDokRozlPow As CPrintDokRozlPow)
    MyBase.New("DokRozlPowSaldaRapVat", lPrintDokRozlPow)
  End Sub
End Class

Public Class CReportDokRozlPowSaldaRapBV
  Inherits CReportDokRozlPowSaldaRap

  Public Sub New(lPrintDokRozlPow As CPrintDokRozlPow)
    MyBase.New("DokRozlPowSaldaRapBV", lPrintDokRozlPow)
  End Sub

End Class
