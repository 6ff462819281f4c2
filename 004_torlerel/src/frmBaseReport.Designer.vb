<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBaseReport
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents StBar As System.Windows.Forms.StatusBar
	Friend WithEvents StBarPages As System.Windows.Forms.StatusBarPanel
	Friend WithEvents StBarZoom As System.Windows.Forms.StatusBarPanel
	Friend WithEvents StBarPage As System.Windows.Forms.StatusBarPanel
	Friend WithEvents CrV As CrystalDecisions.Windows.Forms.CrystalReportViewer
	Friend WithEvents PvCtxZoom As PVContextMenu
	Friend CtxZoomAllPage As PVContextMenu.CMenuItem
	Friend CtxZoomWidth As PVContextMenu.CMenuItem
    Friend WithEvents ILstCtxPrint As System.Windows.Forms.ImageList
	Friend WithEvents ILstCtxZoom As System.Windows.Forms.ImageList
	Friend WithEvents PvCtxPrint As PVContextMenu
	Friend WithEvents DlgPrint As System.Windows.Forms.PrintDialog
	Friend CtxMnuPrintPrint As PVContextMenu.CMenuItem
	Friend CtxMnuPrintNieParzyste As PVContextMenu.CMenuItem
	Friend CtxMnuPrintParzyste As PVContextMenu.CMenuItem

	'Wymagane przez Projektanta formularza systemu Windows
	Private components As System.ComponentModel.IContainer

	'UWAGA: następująca procedura jest wymagana przez Projektanta formularza systemu Windows
	'Możesz to modyfikować, używając Projektanta formularzy systemu Windows. 
	'Nie należy modyfikować za pomocą edytora kodu.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBaseReport))
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.StBar = New System.Windows.Forms.StatusBar()
		Me.StBarPage = New System.Windows.Forms.StatusBarPanel()
		Me.StBarPages = New System.Windows.Forms.StatusBarPanel()
		Me.StBarZoom = New System.Windows.Forms.StatusBarPanel()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.CrV = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
		Me.PvCtxZoom = New PVContextMenu()
		Me.ILstCtxZoom = New System.Windows.Forms.ImageList(Me.components)
		Me.CtxZoomAllPage = New PVContextMenu.CMenuItem()
		Me.CtxZoomWidth = New PVContextMenu.CMenuItem()
		Me.ILstCtxPrint = New System.Windows.Forms.ImageList(Me.components)
		Me.PvCtxPrint = New PVContextMenu()
		Me.CtxMnuPrintPrint = New PVContextMenu.CMenuItem()
		Me.CtxMnuPrintNieParzyste = New PVContextMenu.CMenuItem()
		Me.CtxMnuPrintParzyste = New PVContextMenu.CMenuItem()
		Me.DlgPrint = New System.Windows.Forms.PrintDialog()
		Me.Panel1.SuspendLayout()
		CType(Me.StBarPage, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StBarPages, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.StBarZoom, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel2.SuspendLayout()
		Me.SuspendLayout()
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.StBar)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel1.Location = New System.Drawing.Point(0, 351)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(638, 27)
		Me.Panel1.TabIndex = 1
		'
		'StBar
		'
		Me.StBar.Cursor = System.Windows.Forms.Cursors.Default
		Me.StBar.Location = New System.Drawing.Point(0, 1)
		Me.StBar.Name = "StBar"
		Me.StBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StBarPage, Me.StBarPages, Me.StBarZoom})
		Me.StBar.ShowPanels = True
		Me.StBar.Size = New System.Drawing.Size(638, 26)
		Me.StBar.TabIndex = 0
		Me.StBar.Text = "StatusBar1"
		'
		'StBarPage
		'
		Me.StBarPage.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.StBarPage.Name = "StBarPage"
		Me.StBarPage.Text = "Strona: "
		Me.StBarPage.Width = 205
		'
		'StBarPages
		'
		Me.StBarPages.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.StBarPages.Name = "StBarPages"
		Me.StBarPages.Text = "Strona x z y"
		Me.StBarPages.Width = 205
		'
		'StBarZoom
		'
		Me.StBarZoom.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.StBarZoom.Name = "StBarZoom"
		Me.StBarZoom.Text = "Pwiększenie"
		Me.StBarZoom.Width = 205
		'
		'Panel2
		'
		Me.Panel2.Controls.Add(Me.CrV)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel2.Location = New System.Drawing.Point(0, 0)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(638, 351)
		Me.Panel2.TabIndex = 2
		'
		'CrV
		'
		Me.CrV.ActiveViewIndex = -1
		Me.CrV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.CrV.Cursor = System.Windows.Forms.Cursors.Default
		Me.CrV.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CrV.Location = New System.Drawing.Point(0, 0)
		Me.CrV.Name = "CrV"
		Me.CrV.ShowGroupTreeButton = False
		Me.CrV.ShowLogo = False
		Me.CrV.ShowParameterPanelButton = False
		Me.CrV.Size = New System.Drawing.Size(638, 351)
		Me.CrV.TabIndex = 0
		Me.CrV.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
		'
		'PvCtxZoom
		'
		Me.PvCtxZoom.ImageList = Me.ILstCtxZoom
		Me.PvCtxZoom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxZoomAllPage, Me.CtxZoomWidth})
		'
		'ILstCtxZoom
		'
		Me.ILstCtxZoom.ImageStream = CType(resources.GetObject("ILstCtxZoom.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ILstCtxZoom.TransparentColor = System.Drawing.Color.Transparent
		Me.ILstCtxZoom.Images.SetKeyName(0, "")
		Me.ILstCtxZoom.Images.SetKeyName(1, "")
		'
		'CtxZoomAllPage
		'
		Me.CtxZoomAllPage.ImageIndex = 0
		Me.CtxZoomAllPage.Index = 0
		Me.CtxZoomAllPage.OwnerDraw = True
		Me.CtxZoomAllPage.Tag = "PAGEALL"
		Me.CtxZoomAllPage.Text = "Cała strona"
		'
		'CtxZoomWidth
		'
		Me.CtxZoomWidth.ImageIndex = 1
		Me.CtxZoomWidth.Index = 1
		Me.CtxZoomWidth.OwnerDraw = True
		Me.CtxZoomWidth.Tag = "PAGEWIDTH"
		Me.CtxZoomWidth.Text = "Dopasuj do szerokości"
		'
		'ILstCtxPrint
		'
		Me.ILstCtxPrint.ImageStream = CType(resources.GetObject("ILstCtxPrint.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ILstCtxPrint.TransparentColor = System.Drawing.Color.Transparent
		Me.ILstCtxPrint.Images.SetKeyName(0, "SendMail.ico")
        '
        'PvCtxPrint
        '
        Me.PvCtxPrint.ImageList = Me.ILstCtxPrint
        Me.PvCtxPrint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuPrintPrint, Me.CtxMnuPrintNieParzyste, Me.CtxMnuPrintParzyste})
        '
        'CtxMnuPrintPrint
        '
        Me.CtxMnuPrintPrint.ImageIndex = 0
        Me.CtxMnuPrintPrint.Index = 0
        Me.CtxMnuPrintPrint.OwnerDraw = True
        Me.CtxMnuPrintPrint.Tag = "PRINT"
        Me.CtxMnuPrintPrint.Text = "Drukuj ..."
        '
        'CtxMnuPrintNieParzyste
        '
        Me.CtxMnuPrintNieParzyste.ImageIndex = 1
        Me.CtxMnuPrintNieParzyste.Index = 1
        Me.CtxMnuPrintNieParzyste.OwnerDraw = True
        Me.CtxMnuPrintNieParzyste.Tag = "PRINTNIEPARZYSTE"
        Me.CtxMnuPrintNieParzyste.Text = "Drukuj nieparzyste"
		'
		'CtxMnuPrintParzyste
		'
		Me.CtxMnuPrintParzyste.ImageIndex = 2
		Me.CtxMnuPrintParzyste.Index = 2
		Me.CtxMnuPrintParzyste.OwnerDraw = True
		Me.CtxMnuPrintParzyste.Tag = "PRINTPARZYSTE"
		Me.CtxMnuPrintParzyste.Text = "Drukuj parzyste"
		'
		'DlgPrint
		'
		Me.DlgPrint.AllowPrintToFile = False
		Me.DlgPrint.ShowNetwork = False
		'
		'frmBaseReport
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
		Me.ClientSize = New System.Drawing.Size(638, 378)
		Me.Controls.Add(Me.Panel2)
		Me.Controls.Add(Me.Panel1)
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmBaseReport"
		Me.Text = "Podgląd wydruku"
		Me.Panel1.ResumeLayout(False)
		CType(Me.StBarPage, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StBarPages, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.StBarZoom, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
