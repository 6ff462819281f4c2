Partial Class frmBaseExplorer
    Inherits System.Windows.Forms.Form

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected WithEvents TBar As System.Windows.Forms.ToolBar
    Protected WithEvents StBar As System.Windows.Forms.StatusBar
    Friend WithEvents PnlLeft As System.Windows.Forms.Panel
    Friend WithEvents Splitter As System.Windows.Forms.Splitter
    Friend WithEvents PnlRight As System.Windows.Forms.Panel
    Protected WithEvents TreeV As System.Windows.Forms.TreeView

    Protected WithEvents PanelLstVAddIn As System.Windows.Forms.Panel
    Friend WithEvents lblFind As System.Windows.Forms.Label

    Protected WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents TxtFind As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TBar = New System.Windows.Forms.ToolBar()
        Me.StBar = New System.Windows.Forms.StatusBar()
        Me.PnlLeft = New System.Windows.Forms.Panel()
        Me.TreeV = New System.Windows.Forms.TreeView()
        Me.Splitter = New System.Windows.Forms.Splitter()
        Me.PnlRight = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.PanelLstVAddIn = New System.Windows.Forms.Panel()
        Me.lblFind = New System.Windows.Forms.Label()
        Me.TxtFind = New System.Windows.Forms.TextBox()
        Me.PnlLeft.SuspendLayout()
        Me.PnlRight.SuspendLayout()
        Me.PanelLstVAddIn.SuspendLayout()
        Me.SuspendLayout()
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.AutoSize = False
        Me.TBar.DropDownArrows = True
        Me.TBar.Location = New System.Drawing.Point(0, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = True
        Me.TBar.Size = New System.Drawing.Size(783, 29)
        Me.TBar.TabIndex = 1
        '
        'StBar
        '
        Me.StBar.Location = New System.Drawing.Point(0, 455)
        Me.StBar.Name = "StBar"
        Me.StBar.ShowPanels = True
        Me.StBar.Size = New System.Drawing.Size(783, 26)
        Me.StBar.TabIndex = 1
        Me.StBar.Text = "StatusBar1"
        '
        'PnlLeft
        '
        Me.PnlLeft.Controls.Add(Me.TreeV)
        Me.PnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnlLeft.Location = New System.Drawing.Point(0, 29)
        Me.PnlLeft.Name = "PnlLeft"
        Me.PnlLeft.Size = New System.Drawing.Size(302, 426)
        Me.PnlLeft.TabIndex = 2
        '
        'TreeV
        '
        Me.TreeV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeV.HideSelection = False
        Me.TreeV.ItemHeight = 18
        Me.TreeV.Location = New System.Drawing.Point(0, 0)
        Me.TreeV.Name = "TreeV"
        Me.TreeV.Size = New System.Drawing.Size(302, 426)
        Me.TreeV.TabIndex = 0
        Me.TreeV.Tag = "TREEV"
        '
        'Splitter
        '
        Me.Splitter.Location = New System.Drawing.Point(302, 29)
        Me.Splitter.Name = "Splitter"
        Me.Splitter.Size = New System.Drawing.Size(5, 426)
        Me.Splitter.TabIndex = 3
        Me.Splitter.TabStop = False
        '
        'PnlRight
        '
        Me.PnlRight.Controls.Add(Me.ListV)
        Me.PnlRight.Controls.Add(Me.PanelLstVAddIn)
        Me.PnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlRight.Location = New System.Drawing.Point(307, 29)
        Me.PnlRight.Name = "PnlRight"
        Me.PnlRight.Size = New System.Drawing.Size(476, 426)
        Me.PnlRight.TabIndex = 4
        '
        'ListV
        '
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(0, 37)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(476, 389)
        Me.ListV.TabIndex = 4
        Me.ListV.Tag = "LISTV"
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelLstVAddIn.Controls.Add(Me.lblFind)
        Me.PanelLstVAddIn.Controls.Add(Me.TxtFind)
        Me.PanelLstVAddIn.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelLstVAddIn.Location = New System.Drawing.Point(0, 0)
        Me.PanelLstVAddIn.Name = "PanelLstVAddIn"
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(476, 37)
        Me.PanelLstVAddIn.TabIndex = 3
        Me.PanelLstVAddIn.Visible = False
        '
        'lblFind
        '
        Me.lblFind.Location = New System.Drawing.Point(10, 9)
        Me.lblFind.Name = "lblFind"
        Me.lblFind.Size = New System.Drawing.Size(52, 14)
        Me.lblFind.TabIndex = 1
        Me.lblFind.Text = "Szukaj:"
        '
        'TxtFind
        '
        Me.TxtFind.AcceptsReturn = True
        Me.TxtFind.Location = New System.Drawing.Point(67, 5)
        Me.TxtFind.Name = "TxtFind"
        Me.TxtFind.Size = New System.Drawing.Size(387, 22)
        Me.TxtFind.TabIndex = 0
        '
        'frmBaseExplorer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(783, 481)
        Me.Controls.Add(Me.PnlRight)
        Me.Controls.Add(Me.Splitter)
        Me.Controls.Add(Me.PnlLeft)
        Me.Controls.Add(Me.StBar)
        Me.Controls.Add(Me.TBar)
        Me.Name = "frmBaseExplorer"
        Me.ShowInTaskbar = False
        Me.Text = "frmBaseExplorer"
        Me.PnlLeft.ResumeLayout(False)
        Me.PnlRight.ResumeLayout(False)
        Me.PanelLstVAddIn.ResumeLayout(False)
        Me.PanelLstVAddIn.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
