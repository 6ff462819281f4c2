Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Class frmCreateRachunkiWirt
#Region "Windows Form Designer generated code "
    Inherits torlerel.frmBaseItem
    Public Sub New()
        MyBase.New()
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
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents LblRachunek As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CboRachunekRankowy As System.Windows.Forms.ComboBox
    Friend WithEvents CboSlownik As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCreateRachunkiWirt))
        Me.GBox01 = New System.Windows.Forms.GroupBox
        Me.LblRachunek = New System.Windows.Forms.Label
        Me.CboRachunekRankowy = New System.Windows.Forms.ComboBox
        Me.CboSlownik = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.AddRange(New System.Windows.Forms.Control() {Me.GBox01})
        Me.PanelFill.Size = New System.Drawing.Size(414, 179)
        Me.PanelFill.Visible = True
        '
        'GBox01
        '
        Me.GBox01.Controls.AddRange(New System.Windows.Forms.Control() {Me.CboSlownik, Me.Label2, Me.CboRachunekRankowy, Me.LblRachunek})
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(414, 146)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'LblRachunek
        '
        Me.LblRachunek.Location = New System.Drawing.Point(16, 20)
        Me.LblRachunek.Name = "LblRachunek"
        Me.LblRachunek.Size = New System.Drawing.Size(284, 16)
        Me.LblRachunek.TabIndex = 0
        Me.LblRachunek.Text = "Przypisz rachunek bankowy:"
        '
        'CboRachunekRankowy
        '
        Me.CboRachunekRankowy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRachunekRankowy.Location = New System.Drawing.Point(16, 36)
        Me.CboRachunekRankowy.Name = "CboRachunekRankowy"
        Me.CboRachunekRankowy.Size = New System.Drawing.Size(380, 21)
        Me.CboRachunekRankowy.TabIndex = 1
        '
        'CboSlownik
        '
        Me.CboSlownik.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSlownik.Location = New System.Drawing.Point(16, 92)
        Me.CboSlownik.Name = "CboSlownik"
        Me.CboSlownik.Size = New System.Drawing.Size(380, 21)
        Me.CboSlownik.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(284, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "wszystkim właścicielom w słowniku:"
        '
        'frmCreateRachunkiWirt
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(414, 179)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelFill})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCreateRachunkiWirt"
        Me.Text = "Przypisywanie rachuku bankwego dla wpłat"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
