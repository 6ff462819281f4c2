<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmPwd
    Inherits frmBaseItem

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
        GBox = New System.Windows.Forms.GroupBox()
        TxtPwd = New System.Windows.Forms.TextBox()
        Label1 = New System.Windows.Forms.Label()
        PanelFill.SuspendLayout()
        GBox.SuspendLayout()
        SuspendLayout()
        ' 
        ' PanelFill
        ' 
        PanelFill.Controls.Add(GBox)
        PanelFill.Size = New System.Drawing.Size(416, 130)
        ' 
        ' GBox
        ' 
        GBox.Controls.Add(Label1)
        GBox.Controls.Add(TxtPwd)
        GBox.Dock = System.Windows.Forms.DockStyle.Fill
        GBox.Location = New System.Drawing.Point(0, 0)
        GBox.Name = "GBox"
        GBox.Size = New System.Drawing.Size(416, 130)
        GBox.TabIndex = 0
        GBox.TabStop = False
        ' 
        ' TxtPwd
        ' 
        TxtPwd.Location = New System.Drawing.Point(12, 64)
        TxtPwd.MaxLength = 100
        TxtPwd.Name = "TxtPwd"
        TxtPwd.PasswordChar = "*"c
        TxtPwd.Size = New System.Drawing.Size(391, 22)
        TxtPwd.TabIndex = 0
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(12, 41)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(44, 17)
        Label1.TabIndex = 1
        Label1.Text = "Hasło"
        ' 
        ' frmPwd
        ' 
        Buttons = "OK;CLOSE"
        ClientSize = New System.Drawing.Size(416, 167)
        Name = "frmPwd"
        Text = "Podaj hasło"
        PanelFill.ResumeLayout(False)
        GBox.ResumeLayout(False)
        GBox.PerformLayout()
        ResumeLayout(False)
    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtPwd As System.Windows.Forms.TextBox
End Class
