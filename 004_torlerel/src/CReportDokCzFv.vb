''' <summary>
''' Passes the DokCzFv report name, the filter, the configuration and an optional single document to
''' the shared base.
''' </summary>
Public Class CReportDokCzFv

    Inherits CBaseReportDokCzPowFvRach

    Public Sub New(ByVal lObjFiltr As CFiltrDokumentyCzynszowe, ByVal lGlobalConfig As CGlobalConfig, Optional ByVal lObjDokument As CDokumentCzynszowy = Nothing)
        MyBase.New("DokCzFv", lObjFiltr, lGlobalConfig, lObjDokument)

    End Sub
End Class
