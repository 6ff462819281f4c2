<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelpItems
  Inherits frmBaseListV

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub
  Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
    Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
    Me.PanelTop.SuspendLayout()
    Me.PanelLstVAddIn.SuspendLayout()
    Me.SuspendLayout()
    '
    'lblTitle
    '
    Me.lblTitle.Text = "Rozdziały pomocy"
    Me.lblTitle.Visible = True
    '
    'PanelTop
    '
    Me.PanelTop.Visible = True
    '
    'ListV
    '
    Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
    Me.ListV.Visible = True
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = "Item Name"
    Me.ColumnHeader1.Width = 170
    '
    'ColumnHeader2
    '
    Me.ColumnHeader2.Text = "Nazwa"
    Me.ColumnHeader2.Width = 300
    '
    'frmHelpItems
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(544, 317)
    Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelTop})
    Me.Name = "frmHelpItems"
    Me.SqlCommandText = "SELECT * FROM tbHelpItems ORDER BY Sort, ItemName"
    Me.Text = "Rozdziały pomocy"
    Me.PanelTop.ResumeLayout(False)
    Me.PanelLstVAddIn.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
