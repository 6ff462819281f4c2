<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdresEmailPozycjiSlownika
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
        Me.ChkZgoda = New System.Windows.Forms.CheckBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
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
        Me.GBox.Controls.Add(Me.ChkZgoda)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.LblEmail)
        Me.GBox.Controls.Add(Me.TxtEmail)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(538, 216)
        Me.GBox.TabIndex = 101
        Me.GBox.TabStop = False
        '
        'ChkZgoda
        '
        Me.ChkZgoda.AutoSize = True
        Me.ChkZgoda.Location = New System.Drawing.Point(19, 158)
        Me.ChkZgoda.Name = "ChkZgoda"
        Me.ChkZgoda.Size = New System.Drawing.Size(285, 21)
        Me.ChkZgoda.TabIndex = 5
        Me.ChkZgoda.Text = "Zgoda na przesyłanie wiadomości e-mail"
        Me.ChkZgoda.UseVisualStyleBackColor = True
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(19, 107)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(499, 22)
        Me.TxtNazwa.TabIndex = 4
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(19, 85)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(50, 17)
        Me.LblNazwa.TabIndex = 3
        Me.LblNazwa.Text = "Nazwa"
        '
        'LblEmail
        '
        Me.LblEmail.AutoSize = True
        Me.LblEmail.Location = New System.Drawing.Point(19, 24)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(87, 17)
        Me.LblEmail.TabIndex = 1
        Me.LblEmail.Text = "Adres e-mail"
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(19, 45)
        Me.TxtEmail.MaxLength = 100
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(499, 22)
        Me.TxtEmail.TabIndex = 0
        Me.TxtEmail.Tag = "DEFAULT"
        '
        'frmAdresEmailPozycjiSlownika
        '
        Me.ClientSize = New System.Drawing.Size(538, 253)
        Me.Name = "frmAdresEmailPozycjiSlownika"
        Me.Text = "E-mail"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As GroupBox
    Friend WithEvents LblNazwa As Label
    Friend WithEvents LblEmail As Label
    Friend WithEvents TxtEmail As TextBox
    Friend WithEvents ChkZgoda As CheckBox
    Friend WithEvents TxtNazwa As TextBox
End Class
