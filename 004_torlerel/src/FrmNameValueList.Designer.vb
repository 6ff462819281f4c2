<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNameValueList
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
        Me.ListV = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.PnlTop = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtFiltr = New System.Windows.Forms.Button
        Me.TxtFiltr = New System.Windows.Forms.TextBox
        Me.PnlFill = New System.Windows.Forms.Panel
        Me.GBoxFill = New System.Windows.Forms.GroupBox
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(1316, 608)
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader1})
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(3, 18)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(1310, 523)
        Me.ListV.TabIndex = 0
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Wartość"
        Me.ColumnHeader2.Width = 150
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Opis"
        Me.ColumnHeader1.Width = 1000
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GroupBox1)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(1316, 64)
        Me.PnlTop.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtFiltr)
        Me.GroupBox1.Controls.Add(Me.TxtFiltr)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1316, 64)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtruj"
        '
        'BtFiltr
        '
        Me.BtFiltr.Image = My.Resources.Resources.Filtr16
        Me.BtFiltr.Location = New System.Drawing.Point(304, 25)
        Me.BtFiltr.Name = "BtFiltr"
        Me.BtFiltr.Size = New System.Drawing.Size(26, 26)
        Me.BtFiltr.TabIndex = 1
        Me.BtFiltr.Tag = "FILTR"
        Me.BtFiltr.UseVisualStyleBackColor = True
        '
        'TxtFiltr
        '
        Me.TxtFiltr.AcceptsReturn = True
        Me.TxtFiltr.AcceptsTab = True
        Me.TxtFiltr.Location = New System.Drawing.Point(12, 27)
        Me.TxtFiltr.MaxLength = 50
        Me.TxtFiltr.Name = "TxtFiltr"
        Me.TxtFiltr.Size = New System.Drawing.Size(283, 22)
        Me.TxtFiltr.TabIndex = 0
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxFill)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 64)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(1316, 544)
        Me.PnlFill.TabIndex = 2
        '
        'GBoxFill
        '
        Me.GBoxFill.Controls.Add(Me.ListV)
        Me.GBoxFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxFill.Location = New System.Drawing.Point(0, 0)
        Me.GBoxFill.Name = "GBoxFill"
        Me.GBoxFill.Size = New System.Drawing.Size(1316, 544)
        Me.GBoxFill.TabIndex = 0
        Me.GBoxFill.TabStop = False
        '
        'FrmNameValueList
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(1316, 645)
        Me.Name = "FrmNameValueList"
        Me.Text = "Lista"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxFill.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents GBoxFill As System.Windows.Forms.GroupBox
    Friend WithEvents PnlTop As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents BtFiltr As Button
    Friend WithEvents TxtFiltr As System.Windows.Forms.TextBox
End Class
