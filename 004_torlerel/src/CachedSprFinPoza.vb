' Exposes the SprFinPoza report to the Crystal Reports caching model as a component that can be
' dropped onto a form or page. A viewer calls CreateReport whenever it needs a document and
' consults the properties to decide how the result is cached. The property values are fixed:
' cacheable, no shared logon information, and the library's default timeout, whatever a caller
' assigns.
Imports CrystalDecisions.ReportSource

<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedSprFinPoza
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements ICachedReport.CreateReport
        Dim _report As SprFinPoza = New SprFinPoza()
        ' The new document inherits this component's Site, so it sees the same container services
        ' as the component.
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
            ' Always False, and the empty setter keeps it that way, so database logon details are
            ' not shared between cached copies.
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
#Disable Warning BC42108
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
