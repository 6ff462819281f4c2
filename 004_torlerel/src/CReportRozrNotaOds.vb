''' <summary>
''' Fixes the report name to "RozrNotaOds" and passes the account, range and optional document
''' unchanged to CBaseReportRozrNotaOds.
''' </summary>
Public Class CReportRozrNotaOds
    Inherits CBaseReportRozrNotaOds


    Public Sub New(ByVal lObjItem As CKonto, ByVal lZakres As CBaseReportRozrNotaOds.eZakres, _
                   Optional ByVal lObjDokumentOdsetkowy As CDokumentOdsetkowyKs = Nothing)
        MyBase.New("RozrNotaOds", lObjItem, lZakres, lObjDokumentOdsetkowy)
    End Sub

End Class
