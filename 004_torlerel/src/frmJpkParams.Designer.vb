<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJpkParams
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
        Me.RbCelZlozeniaZlozenie = New System.Windows.Forms.RadioButton()
        Me.RbCelZlozeniaKorekta = New System.Windows.Forms.RadioButton()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(554, 203)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.RbCelZlozeniaKorekta)
        Me.GBox.Controls.Add(Me.RbCelZlozeniaZlozenie)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(554, 203)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        Me.GBox.Text = "Cel złożenia"
        '
        'RbCelZlozeniaZlozenie
        '
        Me.RbCelZlozeniaZlozenie.AutoSize = True
        Me.RbCelZlozeniaZlozenie.Location = New System.Drawing.Point(88, 85)
        Me.RbCelZlozeniaZlozenie.Name = "RbCelZlozeniaZlozenie"
        Me.RbCelZlozeniaZlozenie.Size = New System.Drawing.Size(83, 21)
        Me.RbCelZlozeniaZlozenie.TabIndex = 0
        Me.RbCelZlozeniaZlozenie.TabStop = True
        Me.RbCelZlozeniaZlozenie.Text = "Złożenie"
        Me.RbCelZlozeniaZlozenie.UseVisualStyleBackColor = True
        '
        'RbCelZlozeniaKorekta
        '
        Me.RbCelZlozeniaKorekta.AutoSize = True
        Me.RbCelZlozeniaKorekta.Location = New System.Drawing.Point(367, 85)
        Me.RbCelZlozeniaKorekta.Name = "RbCelZlozeniaKorekta"
        Me.RbCelZlozeniaKorekta.Size = New System.Drawing.Size(78, 21)
        Me.RbCelZlozeniaKorekta.TabIndex = 1
        Me.RbCelZlozeniaKorekta.TabStop = True
        Me.RbCelZlozeniaKorekta.Text = "Korekta"
        Me.RbCelZlozeniaKorekta.UseVisualStyleBackColor = True
        '
        'frmJpkParams
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(554, 240)
        Me.Name = "frmJpkParams"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As GroupBox
    Friend WithEvents RbCelZlozeniaKorekta As RadioButton
    Friend WithEvents RbCelZlozeniaZlozenie As RadioButton
End Class
