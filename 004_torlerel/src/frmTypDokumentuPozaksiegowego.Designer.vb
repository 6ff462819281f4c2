<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTypDokumentuPozaksiegowego
	Inherits frmBaseDbItem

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

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents ChkAutoNumer As System.Windows.Forms.CheckBox
    Friend WithEvents LblSymbol As System.Windows.Forms.Label
    Friend WithEvents TxtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents ChkVat As System.Windows.Forms.CheckBox
    Friend WithEvents LblRola As System.Windows.Forms.Label
    Friend WithEvents CboRola As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTypDokumentuPozaksiegowego))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.CboRola = New System.Windows.Forms.ComboBox()
        Me.LblRola = New System.Windows.Forms.Label()
        Me.ChkVat = New System.Windows.Forms.CheckBox()
        Me.ChkAutoNumer = New System.Windows.Forms.CheckBox()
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
        Me.PanelFill.Size = New System.Drawing.Size(414, 289)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.CboRola)
        Me.GBox.Controls.Add(Me.LblRola)
        Me.GBox.Controls.Add(Me.ChkVat)
        Me.GBox.Controls.Add(Me.ChkAutoNumer)
        Me.GBox.Controls.Add(Me.LblSymbol)
        Me.GBox.Controls.Add(Me.TxtSymbol)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(414, 289)
        Me.GBox.TabIndex = 2
        Me.GBox.TabStop = False
        '
        'CboRola
        '
        Me.CboRola.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRola.Location = New System.Drawing.Point(14, 235)
        Me.CboRola.Name = "CboRola"
        Me.CboRola.Size = New System.Drawing.Size(375, 24)
        Me.CboRola.TabIndex = 4
        '
        'LblRola
        '
        Me.LblRola.Location = New System.Drawing.Point(14, 217)
        Me.LblRola.Name = "LblRola"
        Me.LblRola.Size = New System.Drawing.Size(178, 14)
        Me.LblRola.TabIndex = 26
        Me.LblRola.Text = "Specjalna rola"
        '
        'ChkVat
        '
        Me.ChkVat.Location = New System.Drawing.Point(14, 180)
        Me.ChkVat.Name = "ChkVat"
        Me.ChkVat.Size = New System.Drawing.Size(264, 23)
        Me.ChkVat.TabIndex = 3
        Me.ChkVat.Text = "Ewidencja VAT"
        '
        'ChkAutoNumer
        '
        Me.ChkAutoNumer.Location = New System.Drawing.Point(14, 138)
        Me.ChkAutoNumer.Name = "ChkAutoNumer"
        Me.ChkAutoNumer.Size = New System.Drawing.Size(264, 24)
        Me.ChkAutoNumer.TabIndex = 2
        Me.ChkAutoNumer.Text = "Automatyczna numeracja dokumentów"
        '
        'LblSymbol
        '
        Me.LblSymbol.Location = New System.Drawing.Point(14, 9)
        Me.LblSymbol.Name = "LblSymbol"
        Me.LblSymbol.Size = New System.Drawing.Size(76, 23)
        Me.LblSymbol.TabIndex = 17
        Me.LblSymbol.Text = "Symbol"
        Me.LblSymbol.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtSymbol
        '
        Me.TxtSymbol.Location = New System.Drawing.Point(14, 37)
        Me.TxtSymbol.MaxLength = 3
        Me.TxtSymbol.Name = "TxtSymbol"
        Me.TxtSymbol.Size = New System.Drawing.Size(58, 22)
        Me.TxtSymbol.TabIndex = 0
        Me.TxtSymbol.Tag = ""
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(14, 74)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(53, 14)
        Me.LblNazwa.TabIndex = 13
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 92)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(375, 22)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'frmTypDokumentuPozaksiegowego
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(414, 332)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTypDokumentuPozaksiegowego"
        Me.Text = "Typ dokumentu pozaksięgowego"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
