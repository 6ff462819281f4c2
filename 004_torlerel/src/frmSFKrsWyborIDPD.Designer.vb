<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class frmSFKrsWyborIDPD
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
        LblRozszerzony = New Label()
        LblOpis = New Label()
        RbRozszerzony = New RadioButton()
        RbProsty = New RadioButton()
        PanelFill.SuspendLayout()
        GroupBox1.SuspendLayout()
        SuspendLayout()
        ' 
        ' PanelFill
        ' 
        PanelFill.Controls.Add(GroupBox1)
        PanelFill.Size = New Size(537, 239)
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(LblRozszerzony)
        GroupBox1.Controls.Add(LblOpis)
        GroupBox1.Controls.Add(RbRozszerzony)
        GroupBox1.Controls.Add(RbProsty)
        GroupBox1.Dock = DockStyle.Fill
        GroupBox1.Location = New Point(0, 0)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Size(537, 239)
        GroupBox1.TabIndex = 1
        GroupBox1.TabStop = False
        ' 
        ' LblRozszerzony
        ' 
        LblRozszerzony.Location = New Point(12, 160)
        LblRozszerzony.Name = "LblRozszerzony"
        LblRozszerzony.Size = New Size(513, 53)
        LblRozszerzony.TabIndex = 3
        LblRozszerzony.Text = "Formularz rozszerzony pozwala wprowadzić podstawę prawną dla pozycji o wartościach większych bądź równych 20 000 zł"
        ' 
        ' LblOpis
        ' 
        LblOpis.Location = New Point(12, 18)
        LblOpis.Name = "LblOpis"
        LblOpis.Size = New Size(513, 53)
        LblOpis.TabIndex = 2
        LblOpis.Text = "Rozliczenie różnicy pomiędzy podstawą opodatkowania podatkiem dochodowym a wynikiem finansowym (zyskien/stratą) brutto"
        ' 
        ' RbRozszerzony
        ' 
        RbRozszerzony.AutoSize = True
        RbRozszerzony.Location = New Point(15, 115)
        RbRozszerzony.Name = "RbRozszerzony"
        RbRozszerzony.Size = New Size(159, 21)
        RbRozszerzony.TabIndex = 1
        RbRozszerzony.TabStop = True
        RbRozszerzony.Text = "Wariant rozszerzony"
        RbRozszerzony.UseVisualStyleBackColor = True
        ' 
        ' RbProsty
        ' 
        RbProsty.AutoSize = True
        RbProsty.Location = New Point(15, 74)
        RbProsty.Name = "RbProsty"
        RbProsty.Size = New Size(121, 21)
        RbProsty.TabIndex = 0
        RbProsty.TabStop = True
        RbProsty.Text = "Wariant prosty"
        RbProsty.UseVisualStyleBackColor = True
        ' 
        ' frmSFKrsWyborIDPD
        ' 
        Buttons = "OK;CLOSE"
        ClientSize = New Size(537, 276)
        Name = "frmSFKrsWyborIDPD"
        Text = "Wybierz"
        PanelFill.ResumeLayout(False)
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RbRozszerzony As RadioButton
    Friend WithEvents RbProsty As RadioButton
    Friend WithEvents LblOpis As Label
    Friend WithEvents LblRozszerzony As Label
End Class
