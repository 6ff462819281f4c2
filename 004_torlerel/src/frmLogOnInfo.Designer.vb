<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogOnInfo
    Inherits frmBaseItem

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogOnInfo))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblOpis = New System.Windows.Forms.Label()
        Me.lblHaslo = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.lblDatabaseName = New System.Windows.Forms.Label()
        Me.txtDatabaseName = New System.Windows.Forms.TextBox()
        Me.lblServerName = New System.Windows.Forms.Label()
        Me.txtServerName = New System.Windows.Forms.TextBox()
        Me.lblComputerName = New System.Windows.Forms.Label()
        Me.txtComputerName = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(509, 475)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblOpis)
        Me.GBox.Controls.Add(Me.lblHaslo)
        Me.GBox.Controls.Add(Me.txtPassword)
        Me.GBox.Controls.Add(Me.lblUserName)
        Me.GBox.Controls.Add(Me.txtUserName)
        Me.GBox.Controls.Add(Me.lblDatabaseName)
        Me.GBox.Controls.Add(Me.txtDatabaseName)
        Me.GBox.Controls.Add(Me.lblServerName)
        Me.GBox.Controls.Add(Me.txtServerName)
        Me.GBox.Controls.Add(Me.lblComputerName)
        Me.GBox.Controls.Add(Me.txtComputerName)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(509, 475)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'LblOpis
        '
        Me.LblOpis.Location = New System.Drawing.Point(19, 325)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(465, 127)
        Me.LblOpis.TabIndex = 14
        '
        'lblHaslo
        '
        Me.lblHaslo.Location = New System.Drawing.Point(19, 268)
        Me.lblHaslo.Name = "lblHaslo"
        Me.lblHaslo.Size = New System.Drawing.Size(244, 18)
        Me.lblHaslo.TabIndex = 13
        Me.lblHaslo.Text = "Hasło"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(19, 286)
        Me.txtPassword.MaxLength = 128
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = "*"c
        Me.txtPassword.Size = New System.Drawing.Size(465, 22)
        Me.txtPassword.TabIndex = 12
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(19, 203)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(244, 19)
        Me.lblUserName.TabIndex = 11
        Me.lblUserName.Text = "Nazwa użytkownika SQL"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(19, 222)
        Me.txtUserName.MaxLength = 128
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(465, 22)
        Me.txtUserName.TabIndex = 10
        '
        'lblDatabaseName
        '
        Me.lblDatabaseName.Location = New System.Drawing.Point(19, 143)
        Me.lblDatabaseName.Name = "lblDatabaseName"
        Me.lblDatabaseName.Size = New System.Drawing.Size(244, 19)
        Me.lblDatabaseName.TabIndex = 9
        Me.lblDatabaseName.Text = "Nazwa bazy danych"
        '
        'txtDatabaseName
        '
        Me.txtDatabaseName.Location = New System.Drawing.Point(19, 162)
        Me.txtDatabaseName.MaxLength = 128
        Me.txtDatabaseName.Name = "txtDatabaseName"
        Me.txtDatabaseName.Size = New System.Drawing.Size(465, 22)
        Me.txtDatabaseName.TabIndex = 8
        '
        'lblServerName
        '
        Me.lblServerName.Location = New System.Drawing.Point(19, 83)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Size = New System.Drawing.Size(277, 19)
        Me.lblServerName.TabIndex = 7
        Me.lblServerName.Text = "Nazwa instancji serwera SQL"
        '
        'txtServerName
        '
        Me.txtServerName.Location = New System.Drawing.Point(19, 102)
        Me.txtServerName.MaxLength = 128
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(465, 22)
        Me.txtServerName.TabIndex = 6
        '
        'lblComputerName
        '
        Me.lblComputerName.Location = New System.Drawing.Point(19, 23)
        Me.lblComputerName.Name = "lblComputerName"
        Me.lblComputerName.Size = New System.Drawing.Size(229, 19)
        Me.lblComputerName.TabIndex = 5
        Me.lblComputerName.Text = "Nazwa lub IP serwera"
        '
        'txtComputerName
        '
        Me.txtComputerName.Location = New System.Drawing.Point(19, 42)
        Me.txtComputerName.MaxLength = 128
        Me.txtComputerName.Name = "txtComputerName"
        Me.txtComputerName.Size = New System.Drawing.Size(465, 22)
        Me.txtComputerName.TabIndex = 4
        Me.txtComputerName.Tag = "DEFAULT"
        '
        'frmLogOnInfo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(509, 518)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLogOnInfo"
        Me.Text = "Parametry połączenia"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents txtComputerName As System.Windows.Forms.TextBox
    Friend WithEvents lblComputerName As System.Windows.Forms.Label
    Friend WithEvents lblServerName As System.Windows.Forms.Label
    Friend WithEvents txtServerName As System.Windows.Forms.TextBox
    Friend WithEvents lblDatabaseName As System.Windows.Forms.Label
    Friend WithEvents txtDatabaseName As System.Windows.Forms.TextBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblHaslo As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents LblOpis As System.Windows.Forms.Label
End Class
