Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Class frmFiltrBo
#Region "Windows Form Designer generated code "
    Inherits torlerel.frmBaseItem
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents GBoxOkres As System.Windows.Forms.GroupBox
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents RbSynt As System.Windows.Forms.RadioButton
    Friend WithEvents RbAnal As System.Windows.Forms.RadioButton
    Friend WithEvents CboKontoSlownikowe As System.Windows.Forms.ComboBox
    Friend WithEvents ChkKontoSlownikowe As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFiltrBo))
        Me.GBoxOkres = New System.Windows.Forms.GroupBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.RbSynt = New System.Windows.Forms.RadioButton
        Me.RbAnal = New System.Windows.Forms.RadioButton
        Me.CboKontoSlownikowe = New System.Windows.Forms.ComboBox
        Me.ChkKontoSlownikowe = New System.Windows.Forms.CheckBox
        Me.PanelFill.SuspendLayout()
        Me.GBoxOkres.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.AddRange(New System.Windows.Forms.Control() {Me.GBoxOkres})
        Me.PanelFill.Size = New System.Drawing.Size(326, 207)
        Me.PanelFill.Visible = True
        '
        'GBoxOkres
        '
        Me.GBoxOkres.Controls.AddRange(New System.Windows.Forms.Control() {Me.CboKontoSlownikowe, Me.ChkKontoSlownikowe, Me.LblOkres, Me.CboOkres, Me.RbAnal, Me.RbSynt})
        Me.GBoxOkres.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOkres.Name = "GBoxOkres"
        Me.GBoxOkres.Size = New System.Drawing.Size(326, 174)
        Me.GBoxOkres.TabIndex = 0
        Me.GBoxOkres.TabStop = False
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
        'RbSynt
        '
        Me.RbSynt.Checked = True
        Me.RbSynt.Location = New System.Drawing.Point(176, 24)
        Me.RbSynt.Name = "RbSynt"
        Me.RbSynt.Size = New System.Drawing.Size(120, 24)
        Me.RbSynt.TabIndex = 2
        Me.RbSynt.TabStop = True
        Me.RbSynt.Text = "Konta syntetyczne"
        '
        'RbAnal
        '
        Me.RbAnal.Location = New System.Drawing.Point(176, 60)
        Me.RbAnal.Name = "RbAnal"
        Me.RbAnal.Size = New System.Drawing.Size(112, 24)
        Me.RbAnal.TabIndex = 1
        Me.RbAnal.Text = "Konta analityczne"
        '
        'CboKontoSlownikowe
        '
        Me.CboKontoSlownikowe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKontoSlownikowe.Location = New System.Drawing.Point(16, 132)
        Me.CboKontoSlownikowe.Name = "CboKontoSlownikowe"
        Me.CboKontoSlownikowe.Size = New System.Drawing.Size(296, 21)
        Me.CboKontoSlownikowe.TabIndex = 7
        '
        'ChkKontoSlownikowe
        '
        Me.ChkKontoSlownikowe.Location = New System.Drawing.Point(16, 112)
        Me.ChkKontoSlownikowe.Name = "ChkKontoSlownikowe"
        Me.ChkKontoSlownikowe.Size = New System.Drawing.Size(184, 20)
        Me.ChkKontoSlownikowe.TabIndex = 6
        Me.ChkKontoSlownikowe.Text = "Konto słownikowe"
        '
        'frmFiltrBo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(326, 207)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelFill})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrBo"
        Me.Text = "Bilans otwarcia - kryteria"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxOkres.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
