''' <summary>
''' Passes the settlement to the base settlement report under the name DokRozlOdcz, with no single
''' document and the recipient range set to all.
''' </summary>
Public Class CReportDokRozlOdczyty
    Inherits CBaseReportDokRozl

    Public Sub New(lObjRozliczenie As CRozliczenie)
        MyBase.New("DokRozlOdcz", lObjRozliczenie, Nothing, CApp.EZakresOdbiorcow.All)

    End Sub


End Class
