' Sets only the report name "ZasobyKopertaC5"; the payer date, building and premises go unchanged
' to CBaseReportZasobyKoperta.
Option Explicit On

Public NotInheritable Class CReportZasobyKopertaC5
    Inherits CBaseReportZasobyKoperta

    Public Sub New(ByVal lDataPlatnika As Date, _
                   ByVal lObjBudynek As CBudynek, _
                   ByVal lObjLokal As CLokal)
        MyBase.New("ZasobyKopertaC5", lDataPlatnika, lObjBudynek, lObjLokal)
    End Sub

End Class
