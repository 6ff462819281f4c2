' Sets only the report name "ZasobyKopertaC6"; the payer date, building and premises go unchanged
' to CBaseReportZasobyKoperta.
Option Explicit On

Public NotInheritable Class CReportZasobyKopertaC6
    Inherits CBaseReportZasobyKoperta

    Public Sub New(ByVal lDataPlatnika As Date, _
                   ByVal lObjBudynek As CBudynek, _
                   ByVal lObjLokal As CLokal)
        MyBase.New("ZasobyKopertaC6", lDataPlatnika, lObjBudynek, lObjLokal)
    End Sub

End Class
