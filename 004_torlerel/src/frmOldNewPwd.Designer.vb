<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOldNewPwd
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
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtNewPwd02 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNewPwd01 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtOldPwd = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(290, 264)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.Label3)
        Me.GBox01.Controls.Add(Me.TxtNewPwd02)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.TxtNewPwd01)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.TxtOldPwd)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(290, 264)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 172)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(171, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Nowe hasło (powtórzenie)"
        '
        'TxtNewPwd02
        '
        Me.TxtNewPwd02.Location = New System.Drawing.Point(12, 195)
        Me.TxtNewPwd02.MaxLength = 20
        Me.TxtNewPwd02.Name = "TxtNewPwd02"
        Me.TxtNewPwd02.Size = New System.Drawing.Size(264, 22)
        Me.TxtNewPwd02.TabIndex = 4
        Me.TxtNewPwd02.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nowe hasło"
        '
        'TxtNewPwd01
        '
        Me.TxtNewPwd01.Location = New System.Drawing.Point(12, 128)
        Me.TxtNewPwd01.MaxLength = 20
        Me.TxtNewPwd01.Name = "TxtNewPwd01"
        Me.TxtNewPwd01.Size = New System.Drawing.Size(264, 22)
        Me.TxtNewPwd01.TabIndex = 2
        Me.TxtNewPwd01.UseSystemPasswordChar = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Stare hasło"
        '
        'TxtOldPwd
        '
        Me.TxtOldPwd.Location = New System.Drawing.Point(12, 49)
        Me.TxtOldPwd.MaxLength = 20
        Me.TxtOldPwd.Name = "TxtOldPwd"
        Me.TxtOldPwd.Size = New System.Drawing.Size(264, 22)
        Me.TxtOldPwd.TabIndex = 0
        Me.TxtOldPwd.UseSystemPasswordChar = True
        '
        'frmOldNewPwd
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(290, 301)
        Me.Name = "frmOldNewPwd"
        Me.Text = "Zmiana hasła"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtNewPwd02 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNewPwd01 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtOldPwd As System.Windows.Forms.TextBox
End Class
