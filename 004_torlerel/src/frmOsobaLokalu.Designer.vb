<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOsobaLokalu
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
        Me.LblOsoba = New System.Windows.Forms.Label()
        Me.LblOsobaNazwa = New System.Windows.Forms.Label()
        Me.LblRodzajOsoby = New System.Windows.Forms.Label()
        Me.CboRodzajOsoby = New System.Windows.Forms.ComboBox()
        Me.LblUdzialWLokalu = New System.Windows.Forms.Label()
        Me.TxtUdzialWLokalu = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(538, 216)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtUdzialWLokalu)
        Me.GBox.Controls.Add(Me.LblUdzialWLokalu)
        Me.GBox.Controls.Add(Me.CboRodzajOsoby)
        Me.GBox.Controls.Add(Me.LblRodzajOsoby)
        Me.GBox.Controls.Add(Me.LblOsobaNazwa)
        Me.GBox.Controls.Add(Me.LblOsoba)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(538, 216)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'LblOsoba
        '
        Me.LblOsoba.AutoSize = True
        Me.LblOsoba.Location = New System.Drawing.Point(19, 24)
        Me.LblOsoba.Name = "LblOsoba"
        Me.LblOsoba.Size = New System.Drawing.Size(48, 17)
        Me.LblOsoba.TabIndex = 0
        Me.LblOsoba.Text = "Osoba"
        '
        'LblOsobaNazwa
        '
        Me.LblOsobaNazwa.BackColor = System.Drawing.SystemColors.Window
        Me.LblOsobaNazwa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOsobaNazwa.Location = New System.Drawing.Point(19, 45)
        Me.LblOsobaNazwa.Name = "LblOsobaNazwa"
        Me.LblOsobaNazwa.Size = New System.Drawing.Size(499, 23)
        Me.LblOsobaNazwa.TabIndex = 1
        Me.LblOsobaNazwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblRodzajOsoby
        '
        Me.LblRodzajOsoby.AutoSize = True
        Me.LblRodzajOsoby.Location = New System.Drawing.Point(19, 85)
        Me.LblRodzajOsoby.Name = "LblRodzajOsoby"
        Me.LblRodzajOsoby.Size = New System.Drawing.Size(92, 17)
        Me.LblRodzajOsoby.TabIndex = 2
        Me.LblRodzajOsoby.Text = "Rodzaj osoby"
        '
        'CboRodzajOsoby
        '
        Me.CboRodzajOsoby.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajOsoby.Location = New System.Drawing.Point(19, 107)
        Me.CboRodzajOsoby.Name = "CboRodzajOsoby"
        Me.CboRodzajOsoby.Size = New System.Drawing.Size(300, 24)
        Me.CboRodzajOsoby.TabIndex = 3
        Me.CboRodzajOsoby.Tag = "DEFAULT"
        '
        'LblUdzialWLokalu
        '
        Me.LblUdzialWLokalu.AutoSize = True
        Me.LblUdzialWLokalu.Location = New System.Drawing.Point(19, 146)
        Me.LblUdzialWLokalu.Name = "LblUdzialWLokalu"
        Me.LblUdzialWLokalu.Size = New System.Drawing.Size(104, 17)
        Me.LblUdzialWLokalu.TabIndex = 4
        Me.LblUdzialWLokalu.Text = "Udział w lokalu"
        '
        'TxtUdzialWLokalu
        '
        Me.TxtUdzialWLokalu.Location = New System.Drawing.Point(19, 168)
        Me.TxtUdzialWLokalu.Name = "TxtUdzialWLokalu"
        Me.TxtUdzialWLokalu.Size = New System.Drawing.Size(120, 22)
        Me.TxtUdzialWLokalu.TabIndex = 5
        Me.TxtUdzialWLokalu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmOsobaLokalu
        '
        Me.ClientSize = New System.Drawing.Size(538, 253)
        Me.Name = "frmOsobaLokalu"
        Me.Text = "Osoba lokalu"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblOsoba As System.Windows.Forms.Label
    Friend WithEvents LblOsobaNazwa As System.Windows.Forms.Label
    Friend WithEvents LblRodzajOsoby As System.Windows.Forms.Label
    Friend WithEvents CboRodzajOsoby As System.Windows.Forms.ComboBox
    Friend WithEvents LblUdzialWLokalu As System.Windows.Forms.Label
    Friend WithEvents TxtUdzialWLokalu As System.Windows.Forms.TextBox
End Class
