' Provides DokKasRap documents to a Crystal Reports cache via ICachedReport, with the same fixed
' policy as the other cached wrappers: cacheable, unshared database logon and the default timeout.
' CreateReport returns a fresh DokKasRap carrying this component's Site, and GetCustomizedCacheKey
' yields Nothing.
Option Strict Off
Option Explicit On

<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>
Public Class CachedDokKasRap
	Inherits System.ComponentModel.Component
	Implements CrystalDecisions.ReportSource.ICachedReport
	Public Sub New()
		MyBase.New()
	End Sub
	Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
		Get
			Return True
		End Get
		Set
		End Set
	End Property
	''' <summary>
	''' Returns False regardless of assignments, because the setter body is empty.
	''' </summary>
	Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
		Get
			Return False
		End Get
		Set
		End Set
	End Property
	Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
		Get
			Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
		End Set
	End Property
	Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
		Dim Report As New DokKasRap
		' A component with no Site passes Nothing, leaving the new report unsited too.
		Report.Site = Me.Site
		Return Report
	End Function
	Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
		' Always returns Nothing, whatever request context is passed in.
		Dim key As String = Nothing
		Return key
	End Function
End Class
