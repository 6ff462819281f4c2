''' <summary>
''' VAT variant. All data preparation comes from CReportDokRozlPowSaldaRap; only the layout name
''' differs.
''' </summary>
Public Class CReportDokRozlPowSaldaRapVat
  Inherits CReportDokRozlPowSaldaRap

  Public Sub New(ByVal lObjRozliczenie As CRozliczenie, ByVal lPrintSalda As CApp.YesNo, ByVal lPrintRaporty As CApp.YesNo, ByVal lObjTekst As CTekst, Optional ByVal lObjRaporty As Collection = Nothing, Optional ByVal lObjDokumentRozliczenia As CDokumentRozliczenia = Nothing)
    MyBase.New("DokRozlPowSaldaRapVat", lObjRozliczenie, lPrintSalda, lPrintRaporty, lObjTekst, lObjRaporty, lObjDokumentRozliczenia)
  End Sub
End Class

''' <summary>
''' BV variant. The arguments pass through unchanged with another layout name.
''' </summary>
Public Class CReportDokRozlPowSaldaRapBV
  Inherits CReportDokRozlPowSaldaRap

  Public Sub New(ByVal lObjRozliczenie As CRozliczenie, ByVal lPrintSalda As CApp.YesNo, ByVal lPrintRaporty As CApp.YesNo, ByVal lObjTekst As CTekst, Optional ByVal lObjRaporty As Collection = Nothing, Optional ByVal lObjDokumentRozliczenia As CDokumentRozliczenia = Nothing)
    MyBase.New("DokRozlPowSaldaRapBV", lObjRozliczenie, lPrintSalda, lPrintRaporty, lObjTekst, lObjRaporty, lObjDokumentRozliczenia)
  End Sub

End Class
