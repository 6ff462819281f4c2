<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmZmienRok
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZmienRok))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboRok = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.CboRok)
        Me.PanelFill.Controls.Add(Me.Label1)
        Me.PanelFill.Size = New System.Drawing.Size(374, 170)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(58, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Zmień rok na:"
        '
        'CboRok
        '
        Me.CboRok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRok.FormattingEnabled = True
        Me.CboRok.Location = New System.Drawing.Point(159, 72)
        Me.CboRok.Name = "CboRok"
        Me.CboRok.Size = New System.Drawing.Size(98, 24)
        Me.CboRok.TabIndex = 1
        '
        'frmZmienRok
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(374, 207)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmZmienRok"
        Me.Text = "Zmiana roku"
        Me.PanelFill.ResumeLayout(False)
        Me.PanelFill.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CboRok As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
