' Report "DokRozlPow" using the settlement base, covering all recipients (EZakresOdbiorcow.All).
Option Strict On
Option Explicit On

Public Class CReportDokRozlPow
    Inherits torlerel.CBaseReportDokRozl


    Public Sub New(ByVal lObjRozliczenie As CRozliczenie, Optional ByVal lObjDokumentRozliczenia As CDokumentRozliczenia = Nothing)
        MyBase.New("DokRozlPow", lObjRozliczenie, lObjDokumentRozliczenia, CApp.EZakresOdbiorcow.All)
    End Sub


End Class
