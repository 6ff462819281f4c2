<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRejestrVat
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
    Friend WithEvents LblOpis As System.Windows.Forms.Label
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CboRodzaj As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRejestrVat))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.CboRodzaj = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblOpis = New System.Windows.Forms.Label()
        Me.TxtOpis = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(533, 301)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.CboRodzaj)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.LblOpis)
        Me.GBox.Controls.Add(Me.TxtOpis)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(533, 301)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'CboRodzaj
        '
        Me.CboRodzaj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzaj.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboRodzaj.Location = New System.Drawing.Point(14, 92)
        Me.CboRodzaj.Name = "CboRodzaj"
        Me.CboRodzaj.Size = New System.Drawing.Size(149, 24)
        Me.CboRodzaj.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Rodzaj"
        '
        'LblOpis
        '
        Me.LblOpis.Location = New System.Drawing.Point(14, 129)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(120, 14)
        Me.LblOpis.TabIndex = 7
        Me.LblOpis.Text = "Opis"
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(14, 148)
        Me.TxtOpis.MaxLength = 255
        Me.TxtOpis.Multiline = True
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(501, 83)
        Me.TxtOpis.TabIndex = 2
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(14, 23)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 14)
        Me.LblNazwa.TabIndex = 5
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 42)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(501, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'frmRejestrVat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(533, 301)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRejestrVat"
        Me.Text = "Rejestr vat"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
