<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMetodaAmortyzacjiST
    Inherits frmBaseDbItem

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
        Me.LblGrupa = New System.Windows.Forms.Label()
        Me.CboRola = New System.Windows.Forms.ComboBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(439, 149)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblGrupa)
        Me.GBox.Controls.Add(Me.CboRola)
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(439, 149)
        Me.GBox.TabIndex = 2
        Me.GBox.TabStop = False
        '
        'LblGrupa
        '
        Me.LblGrupa.AutoSize = True
        Me.LblGrupa.Location = New System.Drawing.Point(12, 78)
        Me.LblGrupa.Name = "LblGrupa"
        Me.LblGrupa.Size = New System.Drawing.Size(36, 16)
        Me.LblGrupa.TabIndex = 13
        Me.LblGrupa.Text = "Rola"
        '
        'CboRola
        '
        Me.CboRola.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRola.Location = New System.Drawing.Point(12, 100)
        Me.CboRola.Name = "CboRola"
        Me.CboRola.Size = New System.Drawing.Size(412, 24)
        Me.CboRola.TabIndex = 2
        '
        'LblSort
        '
        Me.LblSort.AutoSize = True
        Me.LblSort.Location = New System.Drawing.Point(368, 16)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(66, 16)
        Me.LblSort.TabIndex = 11
        Me.LblSort.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(368, 39)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(56, 22)
        Me.TxtSort.TabIndex = 1
        Me.TxtSort.Tag = ""
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(12, 16)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(48, 16)
        Me.LblNazwa.TabIndex = 7
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 39)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(344, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'FrmMetodaAmortyzacjiST
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(439, 186)
        Me.Name = "FrmMetodaAmortyzacjiST"
        Me.Text = "Metoda amortyzacji ST"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblGrupa As System.Windows.Forms.Label
    Friend WithEvents CboRola As System.Windows.Forms.ComboBox
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox

End Class
