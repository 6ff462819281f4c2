''' <summary>
''' Passes the settlement to the base settlement report under the name DokRozlSkl, with no single
''' document and the recipient range set to all.
''' </summary>
Public Class CReportDokRozlSkl
    Inherits CBaseReportDokRozl

    Public Sub New(lObjRozliczenie As CRozliczenie)
        MyBase.New("DokRozlSkl", lObjRozliczenie, Nothing, CApp.EZakresOdbiorcow.All)

    End Sub

End Class
