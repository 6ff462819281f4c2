<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial NotInheritable Class frmINetCfg
    Inherits torlerel.frmBaseItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmINetCfg))
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.LblINetInfo = New System.Windows.Forms.Label()
        Me.BtINetTestService = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtINetTimeout = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtINetServiceName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtINetKod = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(753, 473)
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBox01)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(753, 473)
        Me.PnlFill.TabIndex = 0
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.LblINetInfo)
        Me.GBox01.Controls.Add(Me.BtINetTestService)
        Me.GBox01.Controls.Add(Me.Label4)
        Me.GBox01.Controls.Add(Me.TxtINetTimeout)
        Me.GBox01.Controls.Add(Me.Label3)
        Me.GBox01.Controls.Add(Me.TxtINetServiceName)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.TxtINetKod)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(753, 473)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'LblINetInfo
        '
        Me.LblINetInfo.Location = New System.Drawing.Point(21, 201)
        Me.LblINetInfo.Name = "LblINetInfo"
        Me.LblINetInfo.Size = New System.Drawing.Size(707, 51)
        Me.LblINetInfo.TabIndex = 55
        Me.LblINetInfo.Text = "Kod dostępu oraz adres do usług internetowej kartoteki lokatorów otrzymasz od prod" &
    "ucenta oprogramowania po zawarciu odrębnej umowy."
        '
        'BtINetTestService
        '
        Me.BtINetTestService.AutoSize = True
        Me.BtINetTestService.Location = New System.Drawing.Point(24, 143)
        Me.BtINetTestService.Name = "BtINetTestService"
        Me.BtINetTestService.Size = New System.Drawing.Size(129, 31)
        Me.BtINetTestService.TabIndex = 14
        Me.BtINetTestService.Text = "Testuj połączenie"
        Me.BtINetTestService.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 330)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(290, 17)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Limit czasu przesyłania danych w sekundach"
        '
        'TxtINetTimeout
        '
        Me.TxtINetTimeout.Location = New System.Drawing.Point(21, 350)
        Me.TxtINetTimeout.MaxLength = 10
        Me.TxtINetTimeout.Name = "TxtINetTimeout"
        Me.TxtINetTimeout.Size = New System.Drawing.Size(74, 22)
        Me.TxtINetTimeout.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(381, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Internetowy adres usługi zarządzającej witrtyną internetową"
        '
        'TxtINetServiceName
        '
        Me.TxtINetServiceName.Location = New System.Drawing.Point(24, 115)
        Me.TxtINetServiceName.MaxLength = 200
        Me.TxtINetServiceName.Name = "TxtINetServiceName"
        Me.TxtINetServiceName.Size = New System.Drawing.Size(704, 22)
        Me.TxtINetServiceName.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Kod dostępu do usługi"
        '
        'TxtINetKod
        '
        Me.TxtINetKod.Location = New System.Drawing.Point(24, 46)
        Me.TxtINetKod.MaxLength = 50
        Me.TxtINetKod.Name = "TxtINetKod"
        Me.TxtINetKod.Size = New System.Drawing.Size(146, 22)
        Me.TxtINetKod.TabIndex = 8
        '
        'frmINetCfg
        '
        Me.ClientSize = New System.Drawing.Size(753, 510)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmINetCfg"
        Me.Text = "Konfiguracja usługi internetowej kartoteki lokatorów"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlFill As Panel
    Friend WithEvents GBox01 As GroupBox
    Friend WithEvents BtINetTestService As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtINetTimeout As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtINetServiceName As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtINetKod As TextBox
    Friend WithEvents LblINetInfo As Label
End Class
