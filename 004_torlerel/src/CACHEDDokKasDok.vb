' Lets a Crystal Reports cache obtain DokKasDok documents through ICachedReport. Its properties
' return fixed values that the empty setters cannot change. CreateReport constructs one new
' DokKasDok per call and hands it this component's Site, while GetCustomizedCacheKey contributes
' no key of its own.
Option Strict Off
Option Explicit On

<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>
Public Class CachedDokKasDok
	Inherits System.ComponentModel.Component
	Implements CrystalDecisions.ReportSource.ICachedReport
	Public Sub New()
		MyBase.New()
	End Sub
	''' <summary>
	''' Caching is always reported as enabled, because the setter leaves no state for the getter to
	''' read.
	''' </summary>
	Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
		Get
			Return True
		End Get
		Set
		End Set
	End Property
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
	''' <summary>
	''' Builds a new DokKasDok on every call rather than reusing an earlier instance.
	''' </summary>
	Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
		Dim Report As New DokKasDok
		Report.Site = Me.Site
		Return Report
	End Function
	Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
		' Nothing is returned for every request, since the request context is not used.
		Dim key As String = Nothing
		Return key
	End Function
End Class
