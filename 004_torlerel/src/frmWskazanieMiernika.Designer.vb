<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWskazanieMiernika
    Inherits torlerel.frmBaseItem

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
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNrMiernika As System.Windows.Forms.TextBox
    Friend WithEvents LblNrMiernika As System.Windows.Forms.Label
    Friend WithEvents TxtStanAktualny As System.Windows.Forms.TextBox
    Friend WithEvents LblStanAktualny As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWskazanieMiernika))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.TxtStanAktualny = New System.Windows.Forms.TextBox()
        Me.LblStanAktualny = New System.Windows.Forms.Label()
        Me.TxtNrMiernika = New System.Windows.Forms.TextBox()
        Me.LblNrMiernika = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(378, 164)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.TxtStanAktualny)
        Me.GBox01.Controls.Add(Me.LblStanAktualny)
        Me.GBox01.Controls.Add(Me.TxtNrMiernika)
        Me.GBox01.Controls.Add(Me.LblNrMiernika)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(378, 164)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'TxtStanAktualny
        '
        Me.TxtStanAktualny.Location = New System.Drawing.Point(221, 60)
        Me.TxtStanAktualny.MaxLength = 15
        Me.TxtStanAktualny.Name = "TxtStanAktualny"
        Me.TxtStanAktualny.Size = New System.Drawing.Size(120, 22)
        Me.TxtStanAktualny.TabIndex = 14
        Me.TxtStanAktualny.Tag = "DEFAULT"
        Me.TxtStanAktualny.Text = "0,0000"
        Me.TxtStanAktualny.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblStanAktualny
        '
        Me.LblStanAktualny.Location = New System.Drawing.Point(221, 42)
        Me.LblStanAktualny.Name = "LblStanAktualny"
        Me.LblStanAktualny.Size = New System.Drawing.Size(120, 18)
        Me.LblStanAktualny.TabIndex = 13
        Me.LblStanAktualny.Text = "Stan aktualny"
        Me.LblStanAktualny.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNrMiernika
        '
        Me.TxtNrMiernika.Enabled = False
        Me.TxtNrMiernika.Location = New System.Drawing.Point(24, 60)
        Me.TxtNrMiernika.MaxLength = 200
        Me.TxtNrMiernika.Name = "TxtNrMiernika"
        Me.TxtNrMiernika.Size = New System.Drawing.Size(168, 22)
        Me.TxtNrMiernika.TabIndex = 12
        '
        'LblNrMiernika
        '
        Me.LblNrMiernika.Location = New System.Drawing.Point(24, 42)
        Me.LblNrMiernika.Name = "LblNrMiernika"
        Me.LblNrMiernika.Size = New System.Drawing.Size(120, 18)
        Me.LblNrMiernika.TabIndex = 11
        Me.LblNrMiernika.Text = "Nr miernika"
        '
        'frmWskazanieMiernika
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(378, 164)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWskazanieMiernika"
        Me.Text = "Wskazamnie miernika"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
