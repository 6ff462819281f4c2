''' <summary>
''' Passes the settlement to the base settlement report under the name DokRozlDok, with no single
''' document and the recipient range set to all.
''' </summary>
Public Class CReportDokRozlDokumenty
    Inherits CBaseReportDokRozl

    Public Sub New(lObjRozliczenie As CRozliczenie)
        MyBase.New("DokRozlDok", lObjRozliczenie, Nothing, CApp.EZakresOdbiorcow.All)

    End Sub

End Class
