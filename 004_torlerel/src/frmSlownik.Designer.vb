Imports PVCtrls

Partial Public NotInheritable Class frmSlownik
    Inherits PVCtrls.frmBaseDbItem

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

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblTyp As System.Windows.Forms.Label
    Friend WithEvents CboTyp As System.Windows.Forms.ComboBox
    Friend WithEvents LblOpis As System.Windows.Forms.Label
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSlownik))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblTyp = New System.Windows.Forms.Label()
        Me.CboTyp = New System.Windows.Forms.ComboBox()
        Me.LblOpis = New System.Windows.Forms.Label()
        Me.TxtOpis = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(528, 257)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.LblTyp)
        Me.GBox.Controls.Add(Me.CboTyp)
        Me.GBox.Controls.Add(Me.LblOpis)
        Me.GBox.Controls.Add(Me.TxtOpis)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(528, 257)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'LblTyp
        '
        Me.LblTyp.Location = New System.Drawing.Point(10, 74)
        Me.LblTyp.Name = "LblTyp"
        Me.LblTyp.Size = New System.Drawing.Size(129, 14)
        Me.LblTyp.TabIndex = 19
        Me.LblTyp.Text = "Specjalna rola"
        '
        'CboTyp
        '
        Me.CboTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTyp.Location = New System.Drawing.Point(10, 92)
        Me.CboTyp.Name = "CboTyp"
        Me.CboTyp.Size = New System.Drawing.Size(240, 24)
        Me.CboTyp.TabIndex = 2
        '
        'LblOpis
        '
        Me.LblOpis.Location = New System.Drawing.Point(10, 129)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(120, 14)
        Me.LblOpis.TabIndex = 18
        Me.LblOpis.Text = "Opis"
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(10, 148)
        Me.TxtOpis.MaxLength = 255
        Me.TxtOpis.Multiline = True
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(499, 83)
        Me.TxtOpis.TabIndex = 3
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(10, 18)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 14)
        Me.LblNazwa.TabIndex = 17
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(10, 37)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(405, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(427, 37)
        Me.TxtSort.MaxLength = 5
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(82, 22)
        Me.TxtSort.TabIndex = 1
        '
        'LblSort
        '
        Me.LblSort.Location = New System.Drawing.Point(424, 18)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(85, 19)
        Me.LblSort.TabIndex = 21
        Me.LblSort.Text = "Kolejność"
        '
        'frmSlownik
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(528, 294)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSlownik"
        Me.Text = "Słownik"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
