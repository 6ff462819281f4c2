<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedObrSaldaSynt
  Inherits System.ComponentModel.Component
  Implements CrystalDecisions.ReportSource.ICachedReport

  Public Sub New()
    MyBase.New()
  End Sub

  ' By default, the cached report is cacheable.
  Overridable Property IsCacheable() As Boolean _
      Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
      Return True
    End Get
    Set(ByVal Value As Boolean)
    End Set
  End Property

  Overridable Property ShareDBLogonInfo() As Boolean _
      Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
    Get
      Return False
    End Get
    Set(ByVal Value As Boolean)
    End Set
  End Property

  Overridable Property CacheTimeOut() As TimeSpan _
      Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
    Get
      Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set(ByVal Value As TimeSpan)
    End Set
  End Property

  ' This method is used to create a new report instance
  Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument _
      Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    Dim rpt As ObrSaldaSynt
    rpt = New ObrSaldaSynt()
    rpt.Site = Site
    Return rpt
  End Function

  ' Override this method to provide a user-defined cache key
  Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String _
        Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    ' By default, null is returned to indicate the default cache key should be used
    Return Nothing
  End Function

End Class
