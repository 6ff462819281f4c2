<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrSaldaKontPoza
    Inherits frmBaseItem

    'UserForm overrides dispose to clean up the component list.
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
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents CboTypKonta As System.Windows.Forms.ComboBox
    Friend WithEvents ChkTypKonta As System.Windows.Forms.CheckBox
    Friend WithEvents CboKontoSlownikowe As System.Windows.Forms.ComboBox
    Friend WithEvents ChkKontoSlownikowe As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSprawozdanie As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFiltrSaldaKontPoza))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.CboKontoSlownikowe = New System.Windows.Forms.ComboBox
        Me.ChkKontoSlownikowe = New System.Windows.Forms.CheckBox
        Me.CboTypKonta = New System.Windows.Forms.ComboBox
        Me.ChkTypKonta = New System.Windows.Forms.CheckBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.ChkSprawozdanie = New System.Windows.Forms.CheckBox
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.AddRange(New System.Windows.Forms.Control() {Me.GBox})
        Me.PanelFill.Size = New System.Drawing.Size(338, 231)
        Me.PanelFill.Visible = True
        '
        'GBox
        '
        Me.GBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChkSprawozdanie, Me.CboKontoSlownikowe, Me.ChkKontoSlownikowe, Me.CboTypKonta, Me.ChkTypKonta, Me.LblOkres, Me.CboOkres})
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(338, 198)
        Me.GBox.TabIndex = 6
        Me.GBox.TabStop = False
        '
        'CboKontoSlownikowe
        '
        Me.CboKontoSlownikowe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKontoSlownikowe.Location = New System.Drawing.Point(20, 108)
        Me.CboKontoSlownikowe.Name = "CboKontoSlownikowe"
        Me.CboKontoSlownikowe.Size = New System.Drawing.Size(300, 21)
        Me.CboKontoSlownikowe.TabIndex = 7
        '
        'ChkKontoSlownikowe
        '
        Me.ChkKontoSlownikowe.Location = New System.Drawing.Point(20, 88)
        Me.ChkKontoSlownikowe.Name = "ChkKontoSlownikowe"
        Me.ChkKontoSlownikowe.Size = New System.Drawing.Size(184, 20)
        Me.ChkKontoSlownikowe.TabIndex = 6
        Me.ChkKontoSlownikowe.Text = "Konto słownikowe"
        '
        'CboTypKonta
        '
        Me.CboTypKonta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypKonta.Location = New System.Drawing.Point(132, 40)
        Me.CboTypKonta.Name = "CboTypKonta"
        Me.CboTypKonta.Size = New System.Drawing.Size(188, 21)
        Me.CboTypKonta.TabIndex = 5
        '
        'ChkTypKonta
        '
        Me.ChkTypKonta.Location = New System.Drawing.Point(132, 20)
        Me.ChkTypKonta.Name = "ChkTypKonta"
        Me.ChkTypKonta.Size = New System.Drawing.Size(184, 20)
        Me.ChkTypKonta.TabIndex = 4
        Me.ChkTypKonta.Text = "Wybrany rodzaj kont"
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(20, 24)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(100, 16)
        Me.LblOkres.TabIndex = 3
        Me.LblOkres.Text = "Okres księgowy"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(20, 40)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(92, 21)
        Me.CboOkres.TabIndex = 2
        '
        'ChkSprawozdanie
        '
        Me.ChkSprawozdanie.Location = New System.Drawing.Point(20, 148)
        Me.ChkSprawozdanie.Name = "ChkSprawozdanie"
        Me.ChkSprawozdanie.Size = New System.Drawing.Size(292, 20)
        Me.ChkSprawozdanie.TabIndex = 8
        Me.ChkSprawozdanie.Text = "Tylko konta do sprawozdania"
        '
        'frmFiltrSaldaKontPoza
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(338, 231)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelFill})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrSaldaKontPoza"
        Me.Text = "Kryteria - Salda kont pozaksięgowych"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
