<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmGlobalChkDatabaseVersion
    Inherits frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.CboRok = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblInfo01 = New System.Windows.Forms.Label()
        Me.BtRun = New System.Windows.Forms.Button()
        Me.LblPostep = New System.Windows.Forms.Label()
        Me.LblInfo02 = New System.Windows.Forms.Label()
        Me.LblInfo03 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.LblInfo03)
        Me.PanelFill.Controls.Add(Me.LblInfo02)
        Me.PanelFill.Controls.Add(Me.LblPostep)
        Me.PanelFill.Controls.Add(Me.BtRun)
        Me.PanelFill.Controls.Add(Me.LblInfo01)
        Me.PanelFill.Controls.Add(Me.Label1)
        Me.PanelFill.Controls.Add(Me.CboRok)
        Me.PanelFill.Size = New System.Drawing.Size(927, 404)
        '
        'CboRok
        '
        Me.CboRok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRok.FormattingEnabled = True
        Me.CboRok.Location = New System.Drawing.Point(404, 191)
        Me.CboRok.Name = "CboRok"
        Me.CboRok.Size = New System.Drawing.Size(121, 24)
        Me.CboRok.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(447, 172)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Rok"
        '
        'LblInfo01
        '
        Me.LblInfo01.Location = New System.Drawing.Point(12, 27)
        Me.LblInfo01.Name = "LblInfo01"
        Me.LblInfo01.Size = New System.Drawing.Size(903, 47)
        Me.LblInfo01.TabIndex = 3
        Me.LblInfo01.Text = "info01"
        Me.LblInfo01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtRun
        '
        Me.BtRun.Location = New System.Drawing.Point(385, 246)
        Me.BtRun.Name = "BtRun"
        Me.BtRun.Size = New System.Drawing.Size(158, 43)
        Me.BtRun.TabIndex = 4
        Me.BtRun.Tag = "RUN"
        Me.BtRun.Text = "Wykonaj"
        Me.BtRun.UseVisualStyleBackColor = True
        '
        'LblPostep
        '
        Me.LblPostep.Location = New System.Drawing.Point(12, 324)
        Me.LblPostep.Name = "LblPostep"
        Me.LblPostep.Size = New System.Drawing.Size(903, 65)
        Me.LblPostep.TabIndex = 5
        Me.LblPostep.Text = "Ewidencja"
        Me.LblPostep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblInfo02
        '
        Me.LblInfo02.Location = New System.Drawing.Point(12, 91)
        Me.LblInfo02.Name = "LblInfo02"
        Me.LblInfo02.Size = New System.Drawing.Size(903, 28)
        Me.LblInfo02.TabIndex = 6
        Me.LblInfo02.Text = "Info2"
        Me.LblInfo02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblInfo03
        '
        Me.LblInfo03.Location = New System.Drawing.Point(12, 128)
        Me.LblInfo03.Name = "LblInfo03"
        Me.LblInfo03.Size = New System.Drawing.Size(903, 28)
        Me.LblInfo03.TabIndex = 7
        Me.LblInfo03.Text = "Info03"
        Me.LblInfo03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmGlobalChkDatabaseVersion
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(927, 441)
        Me.ControlBox = False
        Me.Name = "FrmGlobalChkDatabaseVersion"
        Me.Text = "Sprawdzanie struktur baz danych"
        Me.PanelFill.ResumeLayout(False)
        Me.PanelFill.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CboRok As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents LblInfo01 As Label
    Friend WithEvents LblPostep As Label
    Friend WithEvents BtRun As Button
    Friend WithEvents LblInfo02 As Label
    Friend WithEvents LblInfo03 As Label
End Class
