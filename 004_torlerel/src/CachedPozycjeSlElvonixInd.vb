Option Strict Off
Option Explicit On

''' <summary>
''' Hands the viewer cache new PozycjeSlElvonixInd documents. Every setting below is fixed, and each
''' setter discards what it is given.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedPozycjeSlElvonixInd
Inherits System.ComponentModel.Component
Implements CrystalDecisions.ReportSource.ICachedReport

Public Sub New()
MyBase.New
End Sub

'Use the IsCacheable property to specify whether this report should be cached.
Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
        ' Assigning False has no effect, so this getter still returns True afterwards.
        Return True
    End Get
    Set
        'Do nothing, this report is always cacheable
    End Set
End Property

'Use the ShareDBLogonInfo property to specify whether the report should share
'database logon information.
Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
    Get
        ' Because logons are not shared, each distinct set of logon values gets its own cached
        ' copy.
        Return False
    End Get
    Set(ByVal Value As Boolean)
        'Do nothing, logon information is not shared
    End Set
End Property

'Use the CacheTimeOut property to specify the length of time in seconds that a report
'should be cached before expiring.
Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
    Get
        Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set
        'do nothing - we cannot change the timeout dynamically
    End Set
End Property

'Implement the CreateReport method to return an instance of the ReportDocument
'class that houses the report. This method will be called once for each
'version of a Report Object in the cache (i.e. per unique set of parameter
'and database logon values).
Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
  Dim report As New PozycjeSlElvonixInd
  ' Passes on this component's site so the report can reach the same container services; it is
  ' Nothing when the component is not sited.
  report.Site = Site
  return report
End Function

'Implements the GetCustomizedCacheKey method to create a key to store report in the cache
'Override this method if the standard cache key is not enough.
Public Overridable Function GetCustomizedCacheKey(request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
  ' Nothing selects the standard key, and the request argument is never read.
  Dim key As String = Nothing
  'The standard cache key is made of ReportName+ParameterFields+DatabaseCredentials
  Return key
End Function

End Class
