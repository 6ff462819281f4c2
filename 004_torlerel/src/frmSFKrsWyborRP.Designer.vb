<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class frmSFKrsWyborRP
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
        GroupBox1 = New GroupBox()
        RbBezposrednia = New RadioButton()
        RbPosrednia = New RadioButton()
        PanelFill.SuspendLayout()
        GroupBox1.SuspendLayout()
        SuspendLayout()
        ' 
        ' PanelFill
        ' 
        PanelFill.Controls.Add(GroupBox1)
        PanelFill.Size = New Size(312, 184)
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(RbPosrednia)
        GroupBox1.Controls.Add(RbBezposrednia)
        GroupBox1.Dock = DockStyle.Fill
        GroupBox1.Location = New Point(0, 0)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Size(312, 184)
        GroupBox1.TabIndex = 0
        GroupBox1.TabStop = False
        ' 
        ' RbBezposrednia
        ' 
        RbBezposrednia.AutoSize = True
        RbBezposrednia.Location = New Point(41, 39)
        RbBezposrednia.Name = "RbBezposrednia"
        RbBezposrednia.Size = New Size(166, 21)
        RbBezposrednia.TabIndex = 0
        RbBezposrednia.TabStop = True
        RbBezposrednia.Text = "Metoda bezpośrednia"
        RbBezposrednia.UseVisualStyleBackColor = True
        ' 
        ' RbPosrednia
        ' 
        RbPosrednia.AutoSize = True
        RbPosrednia.Location = New Point(41, 101)
        RbPosrednia.Name = "RbPosrednia"
        RbPosrednia.Size = New Size(143, 21)
        RbPosrednia.TabIndex = 1
        RbPosrednia.TabStop = True
        RbPosrednia.Text = "Metoda pośrednia"
        RbPosrednia.UseVisualStyleBackColor = True
        ' 
        ' frmSFKrsWyborRP
        ' 
        Buttons = "OK;CLOSE"
        ClientSize = New Size(312, 221)
        Name = "frmSFKrsWyborRP"
        Text = "Wybierz metodę"
        PanelFill.ResumeLayout(False)
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RbPosrednia As RadioButton
    Friend WithEvents RbBezposrednia As RadioButton
End Class
