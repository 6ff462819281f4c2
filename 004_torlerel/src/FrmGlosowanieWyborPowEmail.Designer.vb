<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGlosowanieWyborPowEmail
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbEmailGlosowanie = New System.Windows.Forms.RadioButton()
        Me.RbEmailZwykly = New System.Windows.Forms.RadioButton()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(530, 183)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbEmailGlosowanie)
        Me.GroupBox1.Controls.Add(Me.RbEmailZwykly)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(530, 183)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'RbEmailGlosowanie
        '
        Me.RbEmailGlosowanie.AutoSize = True
        Me.RbEmailGlosowanie.Location = New System.Drawing.Point(28, 113)
        Me.RbEmailGlosowanie.Name = "RbEmailGlosowanie"
        Me.RbEmailGlosowanie.Size = New System.Drawing.Size(458, 21)
        Me.RbEmailGlosowanie.TabIndex = 1
        Me.RbEmailGlosowanie.TabStop = True
        Me.RbEmailGlosowanie.Text = "Przygotuj przesyłki e-mail z możliwością bezpośredniego głosowania"
        Me.RbEmailGlosowanie.UseVisualStyleBackColor = True
        '
        'RbEmailZwykly
        '
        Me.RbEmailZwykly.AutoSize = True
        Me.RbEmailZwykly.Location = New System.Drawing.Point(28, 49)
        Me.RbEmailZwykly.Name = "RbEmailZwykly"
        Me.RbEmailZwykly.Size = New System.Drawing.Size(249, 21)
        Me.RbEmailZwykly.TabIndex = 0
        Me.RbEmailZwykly.TabStop = True
        Me.RbEmailZwykly.Text = "Wyślij zwykłe powiadomienia e-mail"
        Me.RbEmailZwykly.UseVisualStyleBackColor = True
        '
        'FrmGlosowanieWyborPowEmail
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(530, 220)
        Me.Name = "FrmGlosowanieWyborPowEmail"
        Me.Text = "Wybierz"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbEmailGlosowanie As System.Windows.Forms.RadioButton
    Friend WithEvents RbEmailZwykly As System.Windows.Forms.RadioButton
End Class
