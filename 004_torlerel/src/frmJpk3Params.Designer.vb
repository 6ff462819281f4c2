<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJpk3Params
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
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.CboCelZlozenia = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(516, 171)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.CboCelZlozenia)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(516, 171)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'CboCelZlozenia
        '
        Me.CboCelZlozenia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCelZlozenia.FormattingEnabled = True
        Me.CboCelZlozenia.Location = New System.Drawing.Point(172, 76)
        Me.CboCelZlozenia.Name = "CboCelZlozenia"
        Me.CboCelZlozenia.Size = New System.Drawing.Size(168, 24)
        Me.CboCelZlozenia.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(169, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cel złożenia"
        '
        'frmJpk3Params
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(516, 208)
        Me.Name = "frmJpk3Params"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As GroupBox
    Friend WithEvents CboCelZlozenia As ComboBox
    Friend WithEvents Label1 As Label
End Class
