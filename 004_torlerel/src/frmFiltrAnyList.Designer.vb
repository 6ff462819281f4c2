<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrAnyList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrAnyList))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblOpisCbo = New System.Windows.Forms.Label()
        Me.Cbo = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(549, 210)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblOpisCbo)
        Me.GBox.Controls.Add(Me.Cbo)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(549, 210)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'LblOpisCbo
        '
        Me.LblOpisCbo.AutoSize = True
        Me.LblOpisCbo.Location = New System.Drawing.Point(12, 69)
        Me.LblOpisCbo.Name = "LblOpisCbo"
        Me.LblOpisCbo.Size = New System.Drawing.Size(51, 17)
        Me.LblOpisCbo.TabIndex = 1
        Me.LblOpisCbo.Text = "Label1"
        '
        'Cbo
        '
        Me.Cbo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo.FormattingEnabled = True
        Me.Cbo.Location = New System.Drawing.Point(15, 89)
        Me.Cbo.Name = "Cbo"
        Me.Cbo.Size = New System.Drawing.Size(513, 24)
        Me.Cbo.TabIndex = 0
        '
        'frmFiltrAnyList
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(549, 247)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrAnyList"
        Me.Text = "Wybierz"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblOpisCbo As System.Windows.Forms.Label
    Friend WithEvents Cbo As System.Windows.Forms.ComboBox
End Class
