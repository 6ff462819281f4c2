' Wraps the SrodkiTrwaleLst report so that Crystal Reports can create and cache it through the
' ICachedReport contract. CreateReport produces a new document on each call, and the properties
' tell the cache that the report may be kept, does not share database logon information, and
' expires after the library default timeout. Assignments to any property are silently dropped by
' the empty setters.
Imports CrystalDecisions.ReportSource

<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedSrodkiTrwaleLst
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements ICachedReport.CreateReport
        Dim _report As SrodkiTrwaleLst = New SrodkiTrwaleLst()
        ' Passing Site along lets the report reach whatever container hosts this component.
        _report.Site = Me.Site
        Return _report
    End Function

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
#Disable Warning BC42108
            ' The timeout comes straight from the library constant, so it changes only if that
            ' constant does.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
#Enable Warning BC42108
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function
End Class
