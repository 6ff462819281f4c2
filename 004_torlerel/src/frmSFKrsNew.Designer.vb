<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSFKrsNew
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbJednostkaMikro = New System.Windows.Forms.RadioButton()
        Me.RbJednostkaMala = New System.Windows.Forms.RadioButton()
        Me.RbJednostkaInna = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RbWTysiacach = New System.Windows.Forms.RadioButton()
        Me.RbWZlotych = New System.Windows.Forms.RadioButton()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox2)
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(310, 147)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbJednostkaMikro)
        Me.GroupBox1.Controls.Add(Me.RbJednostkaMala)
        Me.GroupBox1.Controls.Add(Me.RbJednostkaInna)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(152, 147)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Jednostka"
        '
        'RbJednostkaMikro
        '
        Me.RbJednostkaMikro.AutoSize = True
        Me.RbJednostkaMikro.Location = New System.Drawing.Point(32, 105)
        Me.RbJednostkaMikro.Name = "RbJednostkaMikro"
        Me.RbJednostkaMikro.Size = New System.Drawing.Size(63, 21)
        Me.RbJednostkaMikro.TabIndex = 2
        Me.RbJednostkaMikro.TabStop = True
        Me.RbJednostkaMikro.Text = "Mikro"
        Me.RbJednostkaMikro.UseVisualStyleBackColor = True
        '
        'RbJednostkaMala
        '
        Me.RbJednostkaMala.AutoSize = True
        Me.RbJednostkaMala.Location = New System.Drawing.Point(32, 69)
        Me.RbJednostkaMala.Name = "RbJednostkaMala"
        Me.RbJednostkaMala.Size = New System.Drawing.Size(59, 21)
        Me.RbJednostkaMala.TabIndex = 1
        Me.RbJednostkaMala.TabStop = True
        Me.RbJednostkaMala.Text = "Mała"
        Me.RbJednostkaMala.UseVisualStyleBackColor = True
        '
        'RbJednostkaInna
        '
        Me.RbJednostkaInna.AutoSize = True
        Me.RbJednostkaInna.Location = New System.Drawing.Point(32, 32)
        Me.RbJednostkaInna.Name = "RbJednostkaInna"
        Me.RbJednostkaInna.Size = New System.Drawing.Size(56, 21)
        Me.RbJednostkaInna.TabIndex = 0
        Me.RbJednostkaInna.TabStop = True
        Me.RbJednostkaInna.Text = "Inna"
        Me.RbJednostkaInna.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RbWTysiacach)
        Me.GroupBox2.Controls.Add(Me.RbWZlotych)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(152, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(158, 147)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Waluta"
        '
        'RbWTysiacach
        '
        Me.RbWTysiacach.AutoSize = True
        Me.RbWTysiacach.Location = New System.Drawing.Point(20, 69)
        Me.RbWTysiacach.Name = "RbWTysiacach"
        Me.RbWTysiacach.Size = New System.Drawing.Size(105, 21)
        Me.RbWTysiacach.TabIndex = 1
        Me.RbWTysiacach.TabStop = True
        Me.RbWTysiacach.Text = "W tysiącach"
        Me.RbWTysiacach.UseVisualStyleBackColor = True
        '
        'RbWZlotych
        '
        Me.RbWZlotych.AutoSize = True
        Me.RbWZlotych.Location = New System.Drawing.Point(20, 32)
        Me.RbWZlotych.Name = "RbWZlotych"
        Me.RbWZlotych.Size = New System.Drawing.Size(90, 21)
        Me.RbWZlotych.TabIndex = 0
        Me.RbWZlotych.TabStop = True
        Me.RbWZlotych.Text = "W złotych"
        Me.RbWZlotych.UseVisualStyleBackColor = True
        '
        'frmSFKrsNew
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(310, 184)
        Me.Name = "frmSFKrsNew"
        Me.Text = "Nowe sprawozdanie finansowe"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RbWTysiacach As System.Windows.Forms.RadioButton
    Friend WithEvents RbWZlotych As System.Windows.Forms.RadioButton
    Friend WithEvents RbJednostkaMikro As System.Windows.Forms.RadioButton
    Friend WithEvents RbJednostkaMala As System.Windows.Forms.RadioButton
    Friend WithEvents RbJednostkaInna As System.Windows.Forms.RadioButton
End Class
