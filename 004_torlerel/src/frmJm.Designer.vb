Partial Class frmJm
    Inherits torlerel.frmBaseDbItem

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJm))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblTyp = New System.Windows.Forms.Label()
        Me.CboTyp = New System.Windows.Forms.ComboBox()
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
        Me.PanelFill.Size = New System.Drawing.Size(527, 311)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblTyp)
        Me.GBox.Controls.Add(Me.CboTyp)
        Me.GBox.Controls.Add(Me.LblOpis)
        Me.GBox.Controls.Add(Me.TxtOpis)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(527, 311)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'LblTyp
        '
        Me.LblTyp.Location = New System.Drawing.Point(14, 74)
        Me.LblTyp.Name = "LblTyp"
        Me.LblTyp.Size = New System.Drawing.Size(130, 14)
        Me.LblTyp.TabIndex = 13
        Me.LblTyp.Text = "Specjalna rola"
        '
        'CboTyp
        '
        Me.CboTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTyp.Location = New System.Drawing.Point(14, 92)
        Me.CboTyp.Name = "CboTyp"
        Me.CboTyp.Size = New System.Drawing.Size(240, 24)
        Me.CboTyp.TabIndex = 2
        '
        'LblOpis
        '
        Me.LblOpis.Location = New System.Drawing.Point(14, 129)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(120, 14)
        Me.LblOpis.TabIndex = 10
        Me.LblOpis.Text = "Opis"
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(14, 148)
        Me.TxtOpis.MaxLength = 255
        Me.TxtOpis.Multiline = True
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(494, 83)
        Me.TxtOpis.TabIndex = 5
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(14, 18)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 14)
        Me.LblNazwa.TabIndex = 7
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 37)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(494, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'frmJm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(527, 311)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmJm"
        Me.Text = "Jednostka miary"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblOpis As System.Windows.Forms.Label
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblTyp As System.Windows.Forms.Label
    Friend WithEvents CboTyp As System.Windows.Forms.ComboBox
End Class
