<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintRozrNotaOds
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintRozrNotaOds))
    Me.GBox01 = New System.Windows.Forms.GroupBox()
    Me.RbNotyNie = New System.Windows.Forms.RadioButton()
    Me.RbNotyTak = New System.Windows.Forms.RadioButton()
    Me.RbAll = New System.Windows.Forms.RadioButton()
    Me.PanelFill.SuspendLayout()
    Me.GBox01.SuspendLayout()
    Me.SuspendLayout()
    '
    'PanelFill
    '
    Me.PanelFill.Controls.Add(Me.GBox01)
    Me.PanelFill.Size = New System.Drawing.Size(373, 234)
    '
    'GBox01
    '
    Me.GBox01.Controls.Add(Me.RbAll)
    Me.GBox01.Controls.Add(Me.RbNotyTak)
    Me.GBox01.Controls.Add(Me.RbNotyNie)
    Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBox01.Location = New System.Drawing.Point(0, 0)
    Me.GBox01.Name = "GBox01"
    Me.GBox01.Size = New System.Drawing.Size(373, 234)
    Me.GBox01.TabIndex = 0
    Me.GBox01.TabStop = False
    '
    'RbNotyNie
    '
    Me.RbNotyNie.AutoSize = True
    Me.RbNotyNie.Location = New System.Drawing.Point(41, 43)
    Me.RbNotyNie.Name = "RbNotyNie"
    Me.RbNotyNie.Size = New System.Drawing.Size(174, 21)
    Me.RbNotyNie.TabIndex = 1
    Me.RbNotyNie.TabStop = True
    Me.RbNotyNie.Text = "Noty nie zaksięgowane"
    Me.RbNotyNie.UseVisualStyleBackColor = True
    '
    'RbNotyTak
    '
    Me.RbNotyTak.AutoSize = True
    Me.RbNotyTak.Location = New System.Drawing.Point(41, 98)
    Me.RbNotyTak.Name = "RbNotyTak"
    Me.RbNotyTak.Size = New System.Drawing.Size(151, 21)
    Me.RbNotyTak.TabIndex = 2
    Me.RbNotyTak.TabStop = True
    Me.RbNotyTak.Text = "Noty zaksięgowane"
    Me.RbNotyTak.UseVisualStyleBackColor = True
    '
    'RbAll
    '
    Me.RbAll.AutoSize = True
    Me.RbAll.Location = New System.Drawing.Point(41, 158)
    Me.RbAll.Name = "RbAll"
    Me.RbAll.Size = New System.Drawing.Size(123, 21)
    Me.RbAll.TabIndex = 3
    Me.RbAll.TabStop = True
    Me.RbAll.Text = "Wszystkie noty"
    Me.RbAll.UseVisualStyleBackColor = True
    '
    'frmPrintRozrNotaOds
    '
    Me.Buttons = "OK;CLOSE"
    Me.ClientSize = New System.Drawing.Size(373, 271)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmPrintRozrNotaOds"
    Me.Text = "Drukuj"
    Me.PanelFill.ResumeLayout(False)
    Me.GBox01.ResumeLayout(False)
    Me.GBox01.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
  Friend WithEvents RbAll As System.Windows.Forms.RadioButton
  Friend WithEvents RbNotyTak As System.Windows.Forms.RadioButton
  Friend WithEvents RbNotyNie As System.Windows.Forms.RadioButton

End Class
