<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokZewnCfg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokZewnCfg))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabLogOnInfo = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtDokZewnUserPwd2 = New System.Windows.Forms.TextBox()
        Me.TxtDokZewnUserName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtDokZewnComputerName = New System.Windows.Forms.TextBox()
        Me.TxtDokZewnUserPwd = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtDokZewnInstanceName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtDokZewnDatabaseName = New System.Windows.Forms.TextBox()
        Me.BtCreateDatabase = New System.Windows.Forms.Button()
        Me.ChkDokZewn = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabLogOnInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(818, 444)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.ChkDokZewn)
        Me.GBox01.Controls.Add(Me.BtCreateDatabase)
        Me.GBox01.Controls.Add(Me.Label6)
        Me.GBox01.Controls.Add(Me.TxtDokZewnUserPwd2)
        Me.GBox01.Controls.Add(Me.TxtDokZewnUserName)
        Me.GBox01.Controls.Add(Me.Label5)
        Me.GBox01.Controls.Add(Me.TxtDokZewnComputerName)
        Me.GBox01.Controls.Add(Me.TxtDokZewnUserPwd)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.Label4)
        Me.GBox01.Controls.Add(Me.TxtDokZewnInstanceName)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.Label3)
        Me.GBox01.Controls.Add(Me.TxtDokZewnDatabaseName)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(3, 3)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(804, 409)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabLogOnInfo)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(818, 444)
        Me.Tab.TabIndex = 11
        '
        'TabLogOnInfo
        '
        Me.TabLogOnInfo.Controls.Add(Me.GBox01)
        Me.TabLogOnInfo.Location = New System.Drawing.Point(4, 25)
        Me.TabLogOnInfo.Name = "TabLogOnInfo"
        Me.TabLogOnInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabLogOnInfo.Size = New System.Drawing.Size(810, 415)
        Me.TabLogOnInfo.TabIndex = 0
        Me.TabLogOnInfo.Text = "Parametry połączenia"
        Me.TabLogOnInfo.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(337, 228)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(298, 17)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Hasło użytkownika bazy danych (powtórzenie)"
        '
        'TxtDokZewnUserPwd2
        '
        Me.TxtDokZewnUserPwd2.Location = New System.Drawing.Point(340, 248)
        Me.TxtDokZewnUserPwd2.Name = "TxtDokZewnUserPwd2"
        Me.TxtDokZewnUserPwd2.Size = New System.Drawing.Size(239, 22)
        Me.TxtDokZewnUserPwd2.TabIndex = 22
        '
        'TxtDokZewnUserName
        '
        Me.TxtDokZewnUserName.Location = New System.Drawing.Point(340, 105)
        Me.TxtDokZewnUserName.Name = "TxtDokZewnUserName"
        Me.TxtDokZewnUserName.Size = New System.Drawing.Size(239, 22)
        Me.TxtDokZewnUserName.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(337, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(208, 17)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Hasło użytkownika bazy danych"
        '
        'TxtDokZewnComputerName
        '
        Me.TxtDokZewnComputerName.Location = New System.Drawing.Point(25, 105)
        Me.TxtDokZewnComputerName.Name = "TxtDokZewnComputerName"
        Me.TxtDokZewnComputerName.Size = New System.Drawing.Size(239, 22)
        Me.TxtDokZewnComputerName.TabIndex = 12
        '
        'TxtDokZewnUserPwd
        '
        Me.TxtDokZewnUserPwd.Location = New System.Drawing.Point(340, 177)
        Me.TxtDokZewnUserPwd.Name = "TxtDokZewnUserPwd"
        Me.TxtDokZewnUserPwd.Size = New System.Drawing.Size(239, 22)
        Me.TxtDokZewnUserPwd.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 17)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Nazwa lub IP komputera"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(337, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(214, 17)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Nazwa użytkownika bazy danych"
        '
        'TxtDokZewnInstanceName
        '
        Me.TxtDokZewnInstanceName.Location = New System.Drawing.Point(25, 177)
        Me.TxtDokZewnInstanceName.Name = "TxtDokZewnInstanceName"
        Me.TxtDokZewnInstanceName.Size = New System.Drawing.Size(239, 22)
        Me.TxtDokZewnInstanceName.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 157)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(189, 17)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Nazwa instancji bazy danych"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 228)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 17)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Nazwa bazy danych"
        '
        'TxtDokZewnDatabaseName
        '
        Me.TxtDokZewnDatabaseName.Location = New System.Drawing.Point(25, 248)
        Me.TxtDokZewnDatabaseName.Name = "TxtDokZewnDatabaseName"
        Me.TxtDokZewnDatabaseName.Size = New System.Drawing.Size(239, 22)
        Me.TxtDokZewnDatabaseName.TabIndex = 16
        '
        'BtCreateDatabase
        '
        Me.BtCreateDatabase.Location = New System.Drawing.Point(25, 320)
        Me.BtCreateDatabase.Name = "BtCreateDatabase"
        Me.BtCreateDatabase.Size = New System.Drawing.Size(239, 33)
        Me.BtCreateDatabase.TabIndex = 24
        Me.BtCreateDatabase.Text = "Utwórz bazę danych"
        Me.BtCreateDatabase.UseVisualStyleBackColor = True
        '
        'ChkDokZewn
        '
        Me.ChkDokZewn.AutoSize = True
        Me.ChkDokZewn.Location = New System.Drawing.Point(25, 33)
        Me.ChkDokZewn.Name = "ChkDokZewn"
        Me.ChkDokZewn.Size = New System.Drawing.Size(295, 21)
        Me.ChkDokZewn.TabIndex = 25
        Me.ChkDokZewn.Text = "Włącz obsługę dokumentów zewnętrznych"
        Me.ChkDokZewn.UseVisualStyleBackColor = True
        '
        'frmDokZewnCfg
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(818, 481)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDokZewnCfg"
        Me.Text = "Dokumenty zewnętrzne - konfiguracja"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.TabLogOnInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabLogOnInfo As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtDokZewnUserPwd2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDokZewnUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtDokZewnComputerName As System.Windows.Forms.TextBox
    Friend WithEvents TxtDokZewnUserPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtDokZewnInstanceName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtDokZewnDatabaseName As System.Windows.Forms.TextBox
    Friend WithEvents BtCreateDatabase As System.Windows.Forms.Button
    Friend WithEvents ChkDokZewn As System.Windows.Forms.CheckBox
End Class
