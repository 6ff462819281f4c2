<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPozycjaSlownikaKonto
    Inherits torlerel.frmBaseDbItem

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
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents ChkAktywny As System.Windows.Forms.CheckBox
    Friend WithEvents LblNazwaSlownika As System.Windows.Forms.Label
    Friend WithEvents TxtNazwaSlownika As System.Windows.Forms.TextBox
    Friend WithEvents LblNrWSlowniku As System.Windows.Forms.Label
    Friend WithEvents TxtNrWSlowniku As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPozycjaSlownikaKonto))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.ChkAktywny = New System.Windows.Forms.CheckBox()
        Me.LblNazwaSlownika = New System.Windows.Forms.Label()
        Me.TxtNazwaSlownika = New System.Windows.Forms.TextBox()
        Me.LblNrWSlowniku = New System.Windows.Forms.Label()
        Me.TxtNrWSlowniku = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout
        Me.GBox.SuspendLayout
        Me.SuspendLayout
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(532, 193)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ChkAktywny)
        Me.GBox.Controls.Add(Me.LblNazwaSlownika)
        Me.GBox.Controls.Add(Me.TxtNazwaSlownika)
        Me.GBox.Controls.Add(Me.LblNrWSlowniku)
        Me.GBox.Controls.Add(Me.TxtNrWSlowniku)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(532, 193)
        Me.GBox.TabIndex = 101
        Me.GBox.TabStop = false
        '
        'ChkAktywny
        '
        Me.ChkAktywny.Location = New System.Drawing.Point(24, 138)
        Me.ChkAktywny.Name = "ChkAktywny"
        Me.ChkAktywny.Size = New System.Drawing.Size(110, 28)
        Me.ChkAktywny.TabIndex = 13
        Me.ChkAktywny.Text = "Aktywne"
        '
        'LblNazwaSlownika
        '
        Me.LblNazwaSlownika.Location = New System.Drawing.Point(125, 18)
        Me.LblNazwaSlownika.Name = "LblNazwaSlownika"
        Me.LblNazwaSlownika.Size = New System.Drawing.Size(182, 14)
        Me.LblNazwaSlownika.TabIndex = 5
        Me.LblNazwaSlownika.Text = "Słownik"
        '
        'TxtNazwaSlownika
        '
        Me.TxtNazwaSlownika.Enabled = false
        Me.TxtNazwaSlownika.Location = New System.Drawing.Point(125, 37)
        Me.TxtNazwaSlownika.Name = "TxtNazwaSlownika"
        Me.TxtNazwaSlownika.Size = New System.Drawing.Size(383, 22)
        Me.TxtNazwaSlownika.TabIndex = 4
        Me.TxtNazwaSlownika.TabStop = false
        '
        'LblNrWSlowniku
        '
        Me.LblNrWSlowniku.Location = New System.Drawing.Point(24, 18)
        Me.LblNrWSlowniku.Name = "LblNrWSlowniku"
        Me.LblNrWSlowniku.Size = New System.Drawing.Size(120, 14)
        Me.LblNrWSlowniku.TabIndex = 3
        Me.LblNrWSlowniku.Text = "Numer"
        '
        'TxtNrWSlowniku
        '
        Me.TxtNrWSlowniku.Enabled = false
        Me.TxtNrWSlowniku.Location = New System.Drawing.Point(24, 37)
        Me.TxtNrWSlowniku.Name = "TxtNrWSlowniku"
        Me.TxtNrWSlowniku.Size = New System.Drawing.Size(82, 22)
        Me.TxtNrWSlowniku.TabIndex = 2
        Me.TxtNrWSlowniku.TabStop = false
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(24, 78)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(250, 14)
        Me.LblNazwa.TabIndex = 1
        Me.LblNazwa.Text = "Nazwa konta"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(24, 97)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(484, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'frmPozycjaSlownikaKonto
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(532, 230)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmPozycjaSlownikaKonto"
        Me.Text = "Konto"
        Me.PanelFill.ResumeLayout(false)
        Me.GBox.ResumeLayout(false)
        Me.GBox.PerformLayout
        Me.ResumeLayout(false)

End Sub

End Class
