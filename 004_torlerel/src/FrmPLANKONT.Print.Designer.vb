<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmPrintPlanKont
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintPlanKont))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.RbSortNrkonta = New System.Windows.Forms.RadioButton()
        Me.RbSortNazwa = New System.Windows.Forms.RadioButton()
        Me.RbSortPoczta = New System.Windows.Forms.RadioButton()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(491, 267)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.RbSortPoczta)
        Me.GBox.Controls.Add(Me.RbSortNazwa)
        Me.GBox.Controls.Add(Me.RbSortNrkonta)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(491, 267)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'RbSortNrkonta
        '
        Me.RbSortNrkonta.AutoSize = True
        Me.RbSortNrkonta.Location = New System.Drawing.Point(71, 54)
        Me.RbSortNrkonta.Name = "RbSortNrkonta"
        Me.RbSortNrkonta.Size = New System.Drawing.Size(200, 21)
        Me.RbSortNrkonta.TabIndex = 0
        Me.RbSortNrkonta.TabStop = True
        Me.RbSortNrkonta.Text = "W kolejności numerów kont"
        Me.RbSortNrkonta.UseVisualStyleBackColor = True
        '
        'RbSortNazwa
        '
        Me.RbSortNazwa.AutoSize = True
        Me.RbSortNazwa.Location = New System.Drawing.Point(71, 116)
        Me.RbSortNazwa.Name = "RbSortNazwa"
        Me.RbSortNazwa.Size = New System.Drawing.Size(175, 21)
        Me.RbSortNazwa.TabIndex = 1
        Me.RbSortNazwa.TabStop = True
        Me.RbSortNazwa.Text = "W kolejności nazw kont"
        Me.RbSortNazwa.UseVisualStyleBackColor = True
        '
        'RbSortPoczta
        '
        Me.RbSortPoczta.AutoSize = True
        Me.RbSortPoczta.Location = New System.Drawing.Point(71, 176)
        Me.RbSortPoczta.Name = "RbSortPoczta"
        Me.RbSortPoczta.Size = New System.Drawing.Size(153, 21)
        Me.RbSortPoczta.TabIndex = 2
        Me.RbSortPoczta.TabStop = True
        Me.RbSortPoczta.Text = "W kolejności poczty"
        Me.RbSortPoczta.UseVisualStyleBackColor = True
        '
        'frmPrintPlanKont
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(491, 304)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintPlanKont"
        Me.Text = "Drukuj"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents RbSortNazwa As System.Windows.Forms.RadioButton
    Friend WithEvents RbSortNrkonta As System.Windows.Forms.RadioButton
    Friend WithEvents RbSortPoczta As System.Windows.Forms.RadioButton
End Class
