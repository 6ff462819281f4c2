<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCechyZapisow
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PnlTop = New System.Windows.Forms.Panel
        Me.GBoxTop = New System.Windows.Forms.GroupBox
        Me.TxtFind = New System.Windows.Forms.TextBox
        Me.PnlFill = New System.Windows.Forms.Panel
        Me.GBoxFill = New System.Windows.Forms.GroupBox
        Me.ListVCechy = New System.Windows.Forms.ListView
        Me.CHSymbol = New System.Windows.Forms.ColumnHeader
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(958, 615)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(958, 70)
        Me.PnlTop.TabIndex = 0
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.TxtFind)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(958, 70)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        Me.GBoxTop.Text = "Szukaj"
        '
        'TxtFind
        '
        Me.TxtFind.Location = New System.Drawing.Point(12, 26)
        Me.TxtFind.MaxLength = 50
        Me.TxtFind.Name = "TxtFind"
        Me.TxtFind.Size = New System.Drawing.Size(934, 22)
        Me.TxtFind.TabIndex = 0
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxFill)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 70)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(958, 545)
        Me.PnlFill.TabIndex = 1
        '
        'GBoxFill
        '
        Me.GBoxFill.Controls.Add(Me.ListVCechy)
        Me.GBoxFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxFill.Location = New System.Drawing.Point(0, 0)
        Me.GBoxFill.Name = "GBoxFill"
        Me.GBoxFill.Size = New System.Drawing.Size(958, 545)
        Me.GBoxFill.TabIndex = 0
        Me.GBoxFill.TabStop = False
        Me.GBoxFill.Text = "Cechy"
        '
        'ListVCechy
        '
        Me.ListVCechy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHSymbol, Me.CHNazwa})
        Me.ListVCechy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVCechy.FullRowSelect = True
        Me.ListVCechy.HideSelection = False
        Me.ListVCechy.Location = New System.Drawing.Point(3, 18)
        Me.ListVCechy.Name = "ListVCechy"
        Me.ListVCechy.Size = New System.Drawing.Size(952, 524)
        Me.ListVCechy.TabIndex = 0
        Me.ListVCechy.UseCompatibleStateImageBehavior = False
        Me.ListVCechy.View = System.Windows.Forms.View.Details
        '
        'CHSymbol
        '
        Me.CHSymbol.Text = "Symbol"
        Me.CHSymbol.Width = 100
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 800
        '
        'frmCechyZapisow
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(958, 652)
        Me.Name = "frmCechyZapisow"
        Me.Text = "Cechy zapisów księgowych"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxFill.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents GBoxFill As System.Windows.Forms.GroupBox
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents TxtFind As System.Windows.Forms.TextBox
    Friend WithEvents ListVCechy As System.Windows.Forms.ListView
    Friend WithEvents CHSymbol As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
End Class
