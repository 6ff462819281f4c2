<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOddzialBanku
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
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblIdentyfikator = New System.Windows.Forms.Label()
        Me.TxtIdentyfikator = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(538, 160)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtIdentyfikator)
        Me.GBox.Controls.Add(Me.LblIdentyfikator)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(538, 160)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(19, 24)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(50, 17)
        Me.LblNazwa.TabIndex = 0
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(19, 45)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(499, 22)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'LblIdentyfikator
        '
        Me.LblIdentyfikator.AutoSize = True
        Me.LblIdentyfikator.Location = New System.Drawing.Point(19, 85)
        Me.LblIdentyfikator.Name = "LblIdentyfikator"
        Me.LblIdentyfikator.Size = New System.Drawing.Size(128, 17)
        Me.LblIdentyfikator.TabIndex = 2
        Me.LblIdentyfikator.Text = "Identyfikator oddziału"
        '
        'TxtIdentyfikator
        '
        Me.TxtIdentyfikator.Location = New System.Drawing.Point(19, 107)
        Me.TxtIdentyfikator.MaxLength = 4
        Me.TxtIdentyfikator.Name = "TxtIdentyfikator"
        Me.TxtIdentyfikator.Size = New System.Drawing.Size(80, 22)
        Me.TxtIdentyfikator.TabIndex = 3
        '
        'frmOddzialBanku
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(538, 197)
        Me.Name = "frmOddzialBanku"
        Me.Text = "Oddział banku"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblIdentyfikator As System.Windows.Forms.Label
    Friend WithEvents TxtIdentyfikator As System.Windows.Forms.TextBox
End Class
