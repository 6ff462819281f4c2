' Sets only the report name "ZasobyKopertaDL"; the payer date, building and premises go unchanged
' to CBaseReportZasobyKoperta.
Option Explicit On

Public NotInheritable Class CReportZasobyKopertaDL
    Inherits CBaseReportZasobyKoperta

    Public Sub New(ByVal lDataPlatnika As Date, _
                   ByVal lObjBudynek As CBudynek, _
                   ByVal lObjLokal As CLokal)
        MyBase.New("ZasobyKopertaDL", lDataPlatnika, lObjBudynek, lObjLokal)
    End Sub

End Class
