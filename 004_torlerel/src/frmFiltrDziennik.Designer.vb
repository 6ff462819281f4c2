Partial Class frmFiltrDziennik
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
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkresOd As System.Windows.Forms.ComboBox
    Friend WithEvents CboRejestrDokumentow As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CboOkresDo As System.Windows.Forms.ComboBox
    Friend WithEvents ChkRejestrDokumentow As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrDziennik))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.CboRejestrDokumentow = New System.Windows.Forms.ComboBox
        Me.ChkRejestrDokumentow = New System.Windows.Forms.CheckBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboOkresOd = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CboOkresDo = New System.Windows.Forms.ComboBox
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(483, 234)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.CboOkresDo)
        Me.GBox.Controls.Add(Me.CboRejestrDokumentow)
        Me.GBox.Controls.Add(Me.ChkRejestrDokumentow)
        Me.GBox.Controls.Add(Me.LblOkres)
        Me.GBox.Controls.Add(Me.CboOkresOd)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(483, 234)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'CboRejestrDokumentow
        '
        Me.CboRejestrDokumentow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrDokumentow.Location = New System.Drawing.Point(163, 60)
        Me.CboRejestrDokumentow.Name = "CboRejestrDokumentow"
        Me.CboRejestrDokumentow.Size = New System.Drawing.Size(288, 24)
        Me.CboRejestrDokumentow.TabIndex = 7
        '
        'ChkRejestrDokumentow
        '
        Me.ChkRejestrDokumentow.Enabled = False
        Me.ChkRejestrDokumentow.Location = New System.Drawing.Point(163, 37)
        Me.ChkRejestrDokumentow.Name = "ChkRejestrDokumentow"
        Me.ChkRejestrDokumentow.Size = New System.Drawing.Size(231, 18)
        Me.ChkRejestrDokumentow.TabIndex = 6
        Me.ChkRejestrDokumentow.Text = "Rejestr dokumentów"
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(26, 37)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(120, 18)
        Me.LblOkres.TabIndex = 5
        Me.LblOkres.Text = "Od:"
        '
        'CboOkresOd
        '
        Me.CboOkresOd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresOd.Location = New System.Drawing.Point(29, 60)
        Me.CboOkresOd.Name = "CboOkresOd"
        Me.CboOkresOd.Size = New System.Drawing.Size(110, 24)
        Me.CboOkresOd.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(26, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Do:"
        '
        'CboOkresDo
        '
        Me.CboOkresDo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresDo.Location = New System.Drawing.Point(29, 126)
        Me.CboOkresDo.Name = "CboOkresDo"
        Me.CboOkresDo.Size = New System.Drawing.Size(110, 24)
        Me.CboOkresDo.TabIndex = 8
        '
        'frmFiltrDziennik
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(483, 234)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrDziennik"
        Me.Text = "Dziennik"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
