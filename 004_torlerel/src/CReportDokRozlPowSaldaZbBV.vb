''' <summary>
''' Binds the report name DokRozlPowSaldaZbBV to the shared settlement summary data.
''' </summary>
Public Class CReportDokRozlPowSaldaZbBV
  Inherits CBaseReportDokRozlZb

  Public Sub New(ByVal lObjOkres As COkres, ByVal lObjPrintDokRozlPowZb As CPrintDokRozlPowZb)
    MyBase.New("DokRozlPowSaldaZbBV", lObjOkres, lObjPrintDokRozlPowZb)
  End Sub

End Class
