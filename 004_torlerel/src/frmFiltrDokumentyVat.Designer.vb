Partial Class frmFiltrDokumentyVat
    Inherits frmBaseItem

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
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblOkresOd As System.Windows.Forms.Label
    Friend WithEvents CboOkresOd As System.Windows.Forms.ComboBox
    Friend WithEvents CboRejestrVat As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkresDo As System.Windows.Forms.Label
    Friend WithEvents CboOkresDo As System.Windows.Forms.ComboBox
    Friend WithEvents ChkRejestrVat As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrDokumentyVat))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.CboRejestrVat = New System.Windows.Forms.ComboBox
        Me.ChkRejestrVat = New System.Windows.Forms.CheckBox
        Me.LblOkresOd = New System.Windows.Forms.Label
        Me.CboOkresOd = New System.Windows.Forms.ComboBox
        Me.LblOkresDo = New System.Windows.Forms.Label
        Me.CboOkresDo = New System.Windows.Forms.ComboBox
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(426, 263)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblOkresDo)
        Me.GBox.Controls.Add(Me.CboOkresDo)
        Me.GBox.Controls.Add(Me.CboRejestrVat)
        Me.GBox.Controls.Add(Me.ChkRejestrVat)
        Me.GBox.Controls.Add(Me.LblOkresOd)
        Me.GBox.Controls.Add(Me.CboOkresOd)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(426, 263)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'CboRejestrVat
        '
        Me.CboRejestrVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrVat.Location = New System.Drawing.Point(29, 142)
        Me.CboRejestrVat.Name = "CboRejestrVat"
        Me.CboRejestrVat.Size = New System.Drawing.Size(357, 24)
        Me.CboRejestrVat.TabIndex = 3
        '
        'ChkRejestrVat
        '
        Me.ChkRejestrVat.Enabled = False
        Me.ChkRejestrVat.Location = New System.Drawing.Point(29, 119)
        Me.ChkRejestrVat.Name = "ChkRejestrVat"
        Me.ChkRejestrVat.Size = New System.Drawing.Size(231, 18)
        Me.ChkRejestrVat.TabIndex = 2
        Me.ChkRejestrVat.Text = "Rejestr vat"
        '
        'LblOkresOd
        '
        Me.LblOkresOd.Location = New System.Drawing.Point(29, 42)
        Me.LblOkresOd.Name = "LblOkresOd"
        Me.LblOkresOd.Size = New System.Drawing.Size(135, 18)
        Me.LblOkresOd.TabIndex = 5
        Me.LblOkresOd.Text = "Od:"
        '
        'CboOkresOd
        '
        Me.CboOkresOd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresOd.Location = New System.Drawing.Point(29, 60)
        Me.CboOkresOd.Name = "CboOkresOd"
        Me.CboOkresOd.Size = New System.Drawing.Size(135, 24)
        Me.CboOkresOd.TabIndex = 0
        '
        'LblOkresDo
        '
        Me.LblOkresDo.Location = New System.Drawing.Point(251, 42)
        Me.LblOkresDo.Name = "LblOkresDo"
        Me.LblOkresDo.Size = New System.Drawing.Size(135, 18)
        Me.LblOkresDo.TabIndex = 9
        Me.LblOkresDo.Text = "Do:"
        '
        'CboOkresDo
        '
        Me.CboOkresDo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresDo.Location = New System.Drawing.Point(251, 60)
        Me.CboOkresDo.Name = "CboOkresDo"
        Me.CboOkresDo.Size = New System.Drawing.Size(135, 24)
        Me.CboOkresDo.TabIndex = 1
        '
        'frmFiltrDokumentyVat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(426, 263)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrDokumentyVat"
        Me.Text = "Dokumenty vat"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
