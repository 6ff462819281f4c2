<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSFKrsWyborRZiS
    Inherits torlerel.frmBaseItem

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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RbMikro = New System.Windows.Forms.RadioButton()
        Me.RbMala = New System.Windows.Forms.RadioButton()
        Me.RbInna = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbWariantUniwersalny = New System.Windows.Forms.RadioButton()
        Me.RbWariantKalkulacyjny = New System.Windows.Forms.RadioButton()
        Me.RbWariantPorownawczy = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RbWersjaGo = New System.Windows.Forms.RadioButton()
        Me.RbWersjaUstawa = New System.Windows.Forms.RadioButton()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox2)
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Controls.Add(Me.GroupBox4)
        Me.PanelFill.Size = New System.Drawing.Size(766, 164)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RbMikro)
        Me.GroupBox4.Controls.Add(Me.RbMala)
        Me.GroupBox4.Controls.Add(Me.RbInna)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox4.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(221, 164)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Jednostka"
        '
        'RbMikro
        '
        Me.RbMikro.AutoSize = True
        Me.RbMikro.Location = New System.Drawing.Point(46, 105)
        Me.RbMikro.Name = "RbMikro"
        Me.RbMikro.Size = New System.Drawing.Size(132, 21)
        Me.RbMikro.TabIndex = 2
        Me.RbMikro.TabStop = True
        Me.RbMikro.Text = "Jednostka mikro"
        Me.RbMikro.UseVisualStyleBackColor = True
        '
        'RbMala
        '
        Me.RbMala.AutoSize = True
        Me.RbMala.Location = New System.Drawing.Point(46, 69)
        Me.RbMala.Name = "RbMala"
        Me.RbMala.Size = New System.Drawing.Size(128, 21)
        Me.RbMala.TabIndex = 1
        Me.RbMala.TabStop = True
        Me.RbMala.Text = "Jednostka mała"
        Me.RbMala.UseVisualStyleBackColor = True
        '
        'RbInna
        '
        Me.RbInna.AutoSize = True
        Me.RbInna.Location = New System.Drawing.Point(46, 32)
        Me.RbInna.Name = "RbInna"
        Me.RbInna.Size = New System.Drawing.Size(125, 21)
        Me.RbInna.TabIndex = 0
        Me.RbInna.TabStop = True
        Me.RbInna.Text = "Jednostka inna"
        Me.RbInna.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbWariantUniwersalny)
        Me.GroupBox1.Controls.Add(Me.RbWariantKalkulacyjny)
        Me.GroupBox1.Controls.Add(Me.RbWariantPorownawczy)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(221, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(205, 164)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Wariant"
        '
        'RbWariantUniwersalny
        '
        Me.RbWariantUniwersalny.AutoSize = True
        Me.RbWariantUniwersalny.Location = New System.Drawing.Point(46, 105)
        Me.RbWariantUniwersalny.Name = "RbWariantUniwersalny"
        Me.RbWariantUniwersalny.Size = New System.Drawing.Size(105, 21)
        Me.RbWariantUniwersalny.TabIndex = 2
        Me.RbWariantUniwersalny.TabStop = True
        Me.RbWariantUniwersalny.Text = "Uniwersalny"
        Me.RbWariantUniwersalny.UseVisualStyleBackColor = True
        '
        'RbWariantKalkulacyjny
        '
        Me.RbWariantKalkulacyjny.AutoSize = True
        Me.RbWariantKalkulacyjny.Location = New System.Drawing.Point(46, 69)
        Me.RbWariantKalkulacyjny.Name = "RbWariantKalkulacyjny"
        Me.RbWariantKalkulacyjny.Size = New System.Drawing.Size(107, 21)
        Me.RbWariantKalkulacyjny.TabIndex = 1
        Me.RbWariantKalkulacyjny.TabStop = True
        Me.RbWariantKalkulacyjny.Text = "Kalkulacyjny"
        Me.RbWariantKalkulacyjny.UseVisualStyleBackColor = True
        '
        'RbWariantPorownawczy
        '
        Me.RbWariantPorownawczy.AutoSize = True
        Me.RbWariantPorownawczy.Location = New System.Drawing.Point(46, 32)
        Me.RbWariantPorownawczy.Name = "RbWariantPorownawczy"
        Me.RbWariantPorownawczy.Size = New System.Drawing.Size(114, 21)
        Me.RbWariantPorownawczy.TabIndex = 0
        Me.RbWariantPorownawczy.TabStop = True
        Me.RbWariantPorownawczy.Text = "Porównawczy"
        Me.RbWariantPorownawczy.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RbWersjaGo)
        Me.GroupBox2.Controls.Add(Me.RbWersjaUstawa)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(426, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(340, 164)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Wersja"
        '
        'RbWersjaGo
        '
        Me.RbWersjaGo.AutoSize = True
        Me.RbWersjaGo.Location = New System.Drawing.Point(46, 69)
        Me.RbWersjaGo.Name = "RbWersjaGo"
        Me.RbWersjaGo.Size = New System.Drawing.Size(127, 21)
        Me.RbWersjaGo.TabIndex = 1
        Me.RbWersjaGo.TabStop = True
        Me.RbWersjaGo.Text = "Zmodyfikowana"
        Me.RbWersjaGo.UseVisualStyleBackColor = True
        '
        'RbWersjaUstawa
        '
        Me.RbWersjaUstawa.AutoSize = True
        Me.RbWersjaUstawa.Location = New System.Drawing.Point(46, 32)
        Me.RbWersjaUstawa.Name = "RbWersjaUstawa"
        Me.RbWersjaUstawa.Size = New System.Drawing.Size(107, 21)
        Me.RbWersjaUstawa.TabIndex = 0
        Me.RbWersjaUstawa.TabStop = True
        Me.RbWersjaUstawa.Text = "Podstawowa"
        Me.RbWersjaUstawa.UseVisualStyleBackColor = True
        '
        'frmSFKrsWyborRZiS
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(766, 201)
        Me.Name = "frmSFKrsWyborRZiS"
        Me.Text = "Wybierz RZiS"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents RbMikro As RadioButton
    Friend WithEvents RbMala As RadioButton
    Friend WithEvents RbInna As RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RbWariantUniwersalny As RadioButton
    Friend WithEvents RbWariantKalkulacyjny As RadioButton
    Friend WithEvents RbWariantPorownawczy As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RbWersjaGo As RadioButton
    Friend WithEvents RbWersjaUstawa As RadioButton
End Class
