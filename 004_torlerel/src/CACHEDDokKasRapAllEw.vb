Option Strict Off
Option Explicit On

''' <summary>
''' The attribute takes the toolbox icon from the "report.bmp" resource found through the assembly
''' and namespace of ExportOptions.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>
Public Class CachedDokKasRapAllEw
	Inherits System.ComponentModel.Component
	Implements CrystalDecisions.ReportSource.ICachedReport
	Public Sub New()
		MyBase.New()
	End Sub
	''' <summary>
	''' The setter discards any assigned value, so the getter returns True for every caller.
	''' </summary>
	Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
		Get
			Return True
		End Get
		Set
		End Set
	End Property
	''' <summary>
	''' The setter ignores assignments, so reading this property always gives False.
	''' </summary>
	Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
		Get
			Return False
		End Get
		Set
		End Set
	End Property
	''' <summary>
	''' The timeout is always the library's DEFAULT_TIMEOUT constant, because the setter stores
	''' nothing.
	''' </summary>
	Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
		Get
			Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
		End Set
	End Property
	Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
		' Each call returns a new DokKasRapAllEw that carries this component's Site.
		Dim Report As New DokKasRapAllEw
		' The new report gets whatever Site this component holds, so a component with no Site
		' hands on Nothing.
		Report.Site = Me.Site
		Return Report
	End Function
	Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
		' No custom key is built, and the request argument is never read.
		Dim key As String = Nothing
		Return key
	End Function
End Class
