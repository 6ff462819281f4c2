<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSFKrsPozycjaBRZR
    Inherits torlerel.frmBaseItem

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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtKwotaRB = New System.Windows.Forms.TextBox()
        Me.LblKwotaRB = New System.Windows.Forms.Label()
        Me.TxtKwotaRP = New System.Windows.Forms.TextBox()
        Me.LblKwotaRP = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(706, 189)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtKwotaRB)
        Me.GroupBox1.Controls.Add(Me.LblKwotaRB)
        Me.GroupBox1.Controls.Add(Me.TxtKwotaRP)
        Me.GroupBox1.Controls.Add(Me.LblKwotaRP)
        Me.GroupBox1.Controls.Add(Me.TxtNazwa)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(706, 189)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'TxtKwotaRB
        '
        Me.TxtKwotaRB.Location = New System.Drawing.Point(559, 118)
        Me.TxtKwotaRB.MaxLength = 18
        Me.TxtKwotaRB.Name = "TxtKwotaRB"
        Me.TxtKwotaRB.Size = New System.Drawing.Size(135, 22)
        Me.TxtKwotaRB.TabIndex = 5
        Me.TxtKwotaRB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblKwotaRB
        '
        Me.LblKwotaRB.AutoSize = True
        Me.LblKwotaRB.Location = New System.Drawing.Point(609, 98)
        Me.LblKwotaRB.Name = "LblKwotaRB"
        Me.LblKwotaRB.Size = New System.Drawing.Size(85, 17)
        Me.LblKwotaRB.TabIndex = 4
        Me.LblKwotaRB.Text = "Rok bieżący"
        Me.LblKwotaRB.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtKwotaRP
        '
        Me.TxtKwotaRP.Location = New System.Drawing.Point(418, 118)
        Me.TxtKwotaRP.MaxLength = 18
        Me.TxtKwotaRP.Name = "TxtKwotaRP"
        Me.TxtKwotaRP.Size = New System.Drawing.Size(135, 22)
        Me.TxtKwotaRP.TabIndex = 3
        Me.TxtKwotaRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblKwotaRP
        '
        Me.LblKwotaRP.AutoSize = True
        Me.LblKwotaRP.Location = New System.Drawing.Point(453, 98)
        Me.LblKwotaRP.Name = "LblKwotaRP"
        Me.LblKwotaRP.Size = New System.Drawing.Size(100, 17)
        Me.LblKwotaRP.TabIndex = 2
        Me.LblKwotaRP.Text = "Rok poprzedni"
        Me.LblKwotaRP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 46)
        Me.TxtNazwa.MaxLength = 250
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(682, 22)
        Me.TxtNazwa.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nazwa"
        '
        'frmSFKrsPozycjaBRZR
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(706, 226)
        Me.Name = "frmSFKrsPozycjaBRZR"
        Me.Text = "Pozycja"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtKwotaRB As System.Windows.Forms.TextBox
    Friend WithEvents LblKwotaRB As System.Windows.Forms.Label
    Friend WithEvents TxtKwotaRP As System.Windows.Forms.TextBox
    Friend WithEvents LblKwotaRP As System.Windows.Forms.Label
End Class
