<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmCrossReports
	Inherits frmBaseItem

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents PnlFill As System.Windows.Forms.Panel
	Friend WithEvents PnlBottom As System.Windows.Forms.Panel
	Friend WithEvents PnlTop As System.Windows.Forms.Panel
	Friend WithEvents GBox02 As System.Windows.Forms.GroupBox
	Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
	Friend WithEvents ListBoxRaporty As System.Windows.Forms.ListBox
	Friend WithEvents LblOpis As System.Windows.Forms.Label
    Friend WithEvents BtWykonaj As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCrossReports))
		Me.PnlFill = New System.Windows.Forms.Panel()
		Me.PnlTop = New System.Windows.Forms.Panel()
		Me.PnlBottom = New System.Windows.Forms.Panel()
		Me.GBox01 = New System.Windows.Forms.GroupBox()
		Me.GBox02 = New System.Windows.Forms.GroupBox()
		Me.ListBoxRaporty = New System.Windows.Forms.ListBox()
		Me.BtWykonaj = New System.Windows.Forms.Button()
		Me.LblOpis = New System.Windows.Forms.Label()
		Me.PanelFill.SuspendLayout()
		Me.PnlFill.SuspendLayout()
		Me.PnlTop.SuspendLayout()
		Me.PnlBottom.SuspendLayout()
		Me.GBox01.SuspendLayout()
		Me.GBox02.SuspendLayout()
		Me.SuspendLayout()
		'
		'PanelFill
		'
		Me.PanelFill.Controls.Add(Me.PnlFill)
		Me.PanelFill.Size = New System.Drawing.Size(590, 454)
		'
		'PnlFill
		'
		Me.PnlFill.Controls.Add(Me.PnlBottom)
		Me.PnlFill.Controls.Add(Me.PnlTop)
		Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PnlFill.Location = New System.Drawing.Point(0, 0)
		Me.PnlFill.Name = "PnlFill"
		Me.PnlFill.Size = New System.Drawing.Size(590, 454)
		Me.PnlFill.TabIndex = 0
		'
		'PnlTop
		'
		Me.PnlTop.Controls.Add(Me.GBox01)
		Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
		Me.PnlTop.Location = New System.Drawing.Point(0, 0)
		Me.PnlTop.Name = "PnlTop"
		Me.PnlTop.Size = New System.Drawing.Size(590, 267)
		Me.PnlTop.TabIndex = 0
		'
		'PnlBottom
		'
		Me.PnlBottom.Controls.Add(Me.GBox02)
		Me.PnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PnlBottom.Location = New System.Drawing.Point(0, 267)
		Me.PnlBottom.Name = "PnlBottom"
		Me.PnlBottom.Size = New System.Drawing.Size(590, 187)
		Me.PnlBottom.TabIndex = 1
		'
		'GBox01
		'
		Me.GBox01.Controls.Add(Me.BtWykonaj)
		Me.GBox01.Controls.Add(Me.ListBoxRaporty)
		Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GBox01.Location = New System.Drawing.Point(0, 0)
		Me.GBox01.Name = "GBox01"
		Me.GBox01.Size = New System.Drawing.Size(590, 267)
		Me.GBox01.TabIndex = 0
		Me.GBox01.TabStop = False
		Me.GBox01.Text = "Raport"
		'
		'GBox02
		'
		Me.GBox02.Controls.Add(Me.LblOpis)
		Me.GBox02.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GBox02.Location = New System.Drawing.Point(0, 0)
		Me.GBox02.Name = "GBox02"
		Me.GBox02.Size = New System.Drawing.Size(590, 187)
		Me.GBox02.TabIndex = 0
		Me.GBox02.TabStop = False
		Me.GBox02.Text = "Opis"
		'
		'ListBoxRaporty
		'
		Me.ListBoxRaporty.FormattingEnabled = True
		Me.ListBoxRaporty.ItemHeight = 16
		Me.ListBoxRaporty.Location = New System.Drawing.Point(12, 21)
		Me.ListBoxRaporty.Name = "ListBoxRaporty"
		Me.ListBoxRaporty.Size = New System.Drawing.Size(566, 196)
		Me.ListBoxRaporty.TabIndex = 0
		'
		'BtWykonaj
		'
		Me.BtWykonaj.Location = New System.Drawing.Point(483, 224)
		Me.BtWykonaj.Name = "BtWykonaj"
		Me.BtWykonaj.Size = New System.Drawing.Size(95, 27)
		Me.BtWykonaj.TabIndex = 1
		Me.BtWykonaj.Text = "Wykonaj"
		Me.BtWykonaj.UseVisualStyleBackColor = True
		'
		'LblOpis
		'
		Me.LblOpis.Location = New System.Drawing.Point(12, 27)
		Me.LblOpis.Name = "LblOpis"
		Me.LblOpis.Size = New System.Drawing.Size(566, 144)
		Me.LblOpis.TabIndex = 0
		'
		'frmCrossReports
		'
		Me.Buttons = "CLOSE"
		Me.ClientSize = New System.Drawing.Size(590, 491)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmCrossReports"
		Me.Text = "Raporty"
		Me.PanelFill.ResumeLayout(False)
		Me.PnlFill.ResumeLayout(False)
		Me.PnlTop.ResumeLayout(False)
		Me.PnlBottom.ResumeLayout(False)
		Me.GBox01.ResumeLayout(False)
		Me.GBox02.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
