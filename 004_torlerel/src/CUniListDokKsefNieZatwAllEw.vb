''' <summary>
''' Acts as a report source for the list: IsReport always returns True, and GetReport builds a
''' CReportDokKsefNieZatwAllEw from the parameter string. Both branches pass the same text along, so
''' an empty string reaches the report as empty.
''' </summary>
Public Class CUniListDokKsefNieZatwAllEw
    Inherits CUniListAllEw
    Public Sub New(lEwidencje As CCollection, lRokEwidencji As Integer, lSqlCommand As CSqlCommand, lSecurityRole As CSecurityRoles.eRoleValue)
        MyBase.New(lEwidencje, lRokEwidencji, lSqlCommand, lSecurityRole)
    End Sub
    Public Overrides Function IsReport() As Boolean
        Return True
    End Function
    Public Overrides Function GetReport(lParams As String) As CBaseReportAllEw
        If Not lParams = "" Then
            Return New CReportDokKsefNieZatwAllEw(lParams)
        Else
            Return New CReportDokKsefNieZatwAllEw("")
        End If
    End Function
End Class
