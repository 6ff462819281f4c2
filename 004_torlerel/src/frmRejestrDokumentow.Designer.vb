<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRejestrDokumentow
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
    Private components As System.ComponentModel.IContainer
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblSymbol As System.Windows.Forms.Label
    Friend WithEvents TxtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents CboRola As System.Windows.Forms.ComboBox
    Friend WithEvents LblRola As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRejestrDokumentow))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.CboRola = New System.Windows.Forms.ComboBox()
        Me.LblRola = New System.Windows.Forms.Label()
        Me.LblSymbol = New System.Windows.Forms.Label()
        Me.TxtSymbol = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(526, 223)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.CboRola)
        Me.GBox.Controls.Add(Me.LblRola)
        Me.GBox.Controls.Add(Me.LblSymbol)
        Me.GBox.Controls.Add(Me.TxtSymbol)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(526, 223)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'CboRola
        '
        Me.CboRola.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRola.Location = New System.Drawing.Point(14, 111)
        Me.CboRola.Name = "CboRola"
        Me.CboRola.Size = New System.Drawing.Size(260, 24)
        Me.CboRola.TabIndex = 27
        '
        'LblRola
        '
        Me.LblRola.Location = New System.Drawing.Point(14, 92)
        Me.LblRola.Name = "LblRola"
        Me.LblRola.Size = New System.Drawing.Size(178, 14)
        Me.LblRola.TabIndex = 28
        Me.LblRola.Text = "Specjalna rola"
        '
        'LblSymbol
        '
        Me.LblSymbol.Location = New System.Drawing.Point(14, 23)
        Me.LblSymbol.Name = "LblSymbol"
        Me.LblSymbol.Size = New System.Drawing.Size(53, 14)
        Me.LblSymbol.TabIndex = 9
        Me.LblSymbol.Text = "Symbol"
        '
        'TxtSymbol
        '
        Me.TxtSymbol.Location = New System.Drawing.Point(14, 42)
        Me.TxtSymbol.MaxLength = 3
        Me.TxtSymbol.Name = "TxtSymbol"
        Me.TxtSymbol.Size = New System.Drawing.Size(48, 22)
        Me.TxtSymbol.TabIndex = 0
        Me.TxtSymbol.Tag = "DEFAULT"
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(77, 23)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(144, 14)
        Me.LblNazwa.TabIndex = 5
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(77, 42)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(427, 22)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'frmRejestrDokumentow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(526, 223)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRejestrDokumentow"
        Me.Text = "Rejestr dokumentów księgowych"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
