' Wraps the DokCzSklBud report class behind the Crystal Reports ICachedReport interface, so a
' report cache can build documents on demand. The cache reads the fixed policy properties, calls
' CreateReport for a fresh document and asks GetCustomizedCacheKey for a key.
Option Strict Off
Option Explicit On

<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>
Public Class CachedDokCzSklBud
	Inherits System.ComponentModel.Component
	Implements CrystalDecisions.ReportSource.ICachedReport
	Public Sub New()
		MyBase.New()
	End Sub
	''' <summary>
	''' The setter discards the assigned value, so this getter returns True whatever a caller or
	''' designer sets.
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
	Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
		Dim Report As New DokCzSklBud
		' The new report gets this component's Site, or Nothing when this component is not sited
		' in a container.
		Report.Site = Me.Site
		Return Report
	End Function
	Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
		' Supplies no custom key; the request argument is never read.
		Dim key As String = Nothing
		Return key
	End Function
End Class
