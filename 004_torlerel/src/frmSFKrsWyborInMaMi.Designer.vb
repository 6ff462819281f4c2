<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class frmSFKrsWyborInMaMi
    Inherits frmBaseItem

    'Component overrides dispose to clean up the component list.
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
        GroupBox4 = New GroupBox()
        RbMikro = New RadioButton()
        RbMala = New RadioButton()
        RbInna = New RadioButton()
        PanelFill.SuspendLayout()
        GroupBox4.SuspendLayout()
        SuspendLayout()
        ' 
        ' PanelFill
        ' 
        PanelFill.Controls.Add(GroupBox4)
        PanelFill.Size = New Size(241, 160)
        ' 
        ' GroupBox4
        ' 
        GroupBox4.Controls.Add(RbMikro)
        GroupBox4.Controls.Add(RbMala)
        GroupBox4.Controls.Add(RbInna)
        GroupBox4.Dock = DockStyle.Fill
        GroupBox4.Location = New Point(0, 0)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Size = New Size(241, 160)
        GroupBox4.TabIndex = 4
        GroupBox4.TabStop = False
        ' 
        ' RbMikro
        ' 
        RbMikro.AutoSize = True
        RbMikro.Location = New Point(46, 105)
        RbMikro.Name = "RbMikro"
        RbMikro.Size = New Size(132, 21)
        RbMikro.TabIndex = 2
        RbMikro.TabStop = True
        RbMikro.Text = "Jednostka mikro"
        RbMikro.UseVisualStyleBackColor = True
        ' 
        ' RbMala
        ' 
        RbMala.AutoSize = True
        RbMala.Location = New Point(46, 69)
        RbMala.Name = "RbMala"
        RbMala.Size = New Size(128, 21)
        RbMala.TabIndex = 1
        RbMala.TabStop = True
        RbMala.Text = "Jednostka mała"
        RbMala.UseVisualStyleBackColor = True
        ' 
        ' RbInna
        ' 
        RbInna.AutoSize = True
        RbInna.Location = New Point(46, 32)
        RbInna.Name = "RbInna"
        RbInna.Size = New Size(125, 21)
        RbInna.TabIndex = 0
        RbInna.TabStop = True
        RbInna.Text = "Jednostka inna"
        RbInna.UseVisualStyleBackColor = True
        ' 
        ' frmSFKrsWyborInMaMi
        ' 
        Buttons = "OK;CLOSE"
        ClientSize = New Size(241, 197)
        Name = "frmSFKrsWyborInMaMi"
        Text = "Wybierz"
        PanelFill.ResumeLayout(False)
        GroupBox4.ResumeLayout(False)
        GroupBox4.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents RbMikro As RadioButton
    Friend WithEvents RbMala As RadioButton
    Friend WithEvents RbInna As RadioButton
End Class
