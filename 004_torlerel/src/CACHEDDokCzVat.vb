' Exposes the DokCzVat report through ICachedReport, with caching on, database logon not shared
' and the library's default timeout. Each CreateReport call builds a new DokCzVat instance sited
' like this component, and GetCustomizedCacheKey always returns Nothing.
Option Strict Off
Option Explicit On

<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>
Public Class CachedDokCzVat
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
	''' The setter ignores its value, so logon information is never reported as shared, even after
	''' an assignment.
	''' </summary>
	Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
		Get
			Return False
		End Get
		Set
		End Set
	End Property
	''' <summary>
	''' Fixed to the library's CachedReportConstants.DEFAULT_TIMEOUT; assignments through the empty
	''' setter have no effect.
	''' </summary>
	Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
		Get
			Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
		End Set
	End Property
	Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
		Dim Report As New DokCzVat
		' Copies this component's Site onto the new document, so both sit in the same container
		' when one exists.
		Report.Site = Me.Site
		Return Report
	End Function
	Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
		Dim key As String = Nothing
		Return key
	End Function
End Class
