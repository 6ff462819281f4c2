<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmGlobalImpDokKs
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
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Plik ()")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlobalImpDokKs))
        Me.PnlSplit = New System.Windows.Forms.SplitContainer()
        Me.PnlLeftFill = New System.Windows.Forms.Panel()
        Me.TreeV = New System.Windows.Forms.TreeView()
        Me.PnlLeftTop = New System.Windows.Forms.Panel()
        Me.TsTreeV = New System.Windows.Forms.ToolStrip()
        Me.TsTreeVBtOpenFile = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsBtPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsBtKsieguj = New System.Windows.Forms.ToolStripButton()
        Me.PnlRightFill = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.ImgLst = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlRightBottom = New System.Windows.Forms.Panel()
        Me.ListVSub = New System.Windows.Forms.ListView()
        Me.PnlRightTop = New System.Windows.Forms.Panel()
        Me.PanelFill.SuspendLayout()
        Me.PnlSplit.Panel1.SuspendLayout()
        Me.PnlSplit.Panel2.SuspendLayout()
        Me.PnlSplit.SuspendLayout()
        Me.PnlLeftFill.SuspendLayout()
        Me.PnlLeftTop.SuspendLayout()
        Me.TsTreeV.SuspendLayout()
        Me.PnlRightFill.SuspendLayout()
        Me.PnlRightBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlSplit)
        Me.PanelFill.Size = New System.Drawing.Size(1182, 613)
        '
        'PnlSplit
        '
        Me.PnlSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlSplit.Location = New System.Drawing.Point(0, 0)
        Me.PnlSplit.Name = "PnlSplit"
        '
        'PnlSplit.Panel1
        '
        Me.PnlSplit.Panel1.Controls.Add(Me.PnlLeftFill)
        Me.PnlSplit.Panel1.Controls.Add(Me.PnlLeftTop)
        '
        'PnlSplit.Panel2
        '
        Me.PnlSplit.Panel2.Controls.Add(Me.PnlRightFill)
        Me.PnlSplit.Panel2.Controls.Add(Me.PnlRightBottom)
        Me.PnlSplit.Panel2.Controls.Add(Me.PnlRightTop)
        Me.PnlSplit.Size = New System.Drawing.Size(1182, 613)
        Me.PnlSplit.SplitterDistance = 336
        Me.PnlSplit.TabIndex = 4
        '
        'PnlLeftFill
        '
        Me.PnlLeftFill.Controls.Add(Me.TreeV)
        Me.PnlLeftFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlLeftFill.Location = New System.Drawing.Point(0, 35)
        Me.PnlLeftFill.Name = "PnlLeftFill"
        Me.PnlLeftFill.Size = New System.Drawing.Size(336, 578)
        Me.PnlLeftFill.TabIndex = 1
        '
        'TreeV
        '
        Me.TreeV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeV.HideSelection = False
        Me.TreeV.Location = New System.Drawing.Point(0, 0)
        Me.TreeV.Name = "TreeV"
        TreeNode1.Name = "Node0"
        TreeNode1.Tag = "V_FILE_NAME"
        TreeNode1.Text = "Plik ()"
        Me.TreeV.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.TreeV.Size = New System.Drawing.Size(336, 578)
        Me.TreeV.TabIndex = 0
        '
        'PnlLeftTop
        '
        Me.PnlLeftTop.Controls.Add(Me.TsTreeV)
        Me.PnlLeftTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlLeftTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlLeftTop.Name = "PnlLeftTop"
        Me.PnlLeftTop.Size = New System.Drawing.Size(336, 35)
        Me.PnlLeftTop.TabIndex = 0
        '
        'TsTreeV
        '
        Me.TsTreeV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TsTreeV.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.TsTreeV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsTreeVBtOpenFile, Me.ToolStripSeparator2, Me.TsBtPrint, Me.ToolStripSeparator3, Me.TsBtKsieguj})
        Me.TsTreeV.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.TsTreeV.Location = New System.Drawing.Point(0, 0)
        Me.TsTreeV.Name = "TsTreeV"
        Me.TsTreeV.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.TsTreeV.Size = New System.Drawing.Size(336, 35)
        Me.TsTreeV.TabIndex = 0
        '
        'TsTreeVBtOpenFile
        '
        Me.TsTreeVBtOpenFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsTreeVBtOpenFile.Image = My.Resources.Resources.Open
        Me.TsTreeVBtOpenFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsTreeVBtOpenFile.Name = "TsTreeVBtOpenFile"
        Me.TsTreeVBtOpenFile.Size = New System.Drawing.Size(26, 32)
        Me.TsTreeVBtOpenFile.Tag = "OPEN_FILE"
        Me.TsTreeVBtOpenFile.ToolTipText = "Otwórz plik ..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        '
        'TsBtPrint
        '
        Me.TsBtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtPrint.Image = My.Resources.Resources.Preview
        Me.TsBtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtPrint.Name = "TsBtPrint"
        Me.TsBtPrint.Size = New System.Drawing.Size(26, 32)
        Me.TsBtPrint.Tag = "PRINT"
        Me.TsBtPrint.ToolTipText = "Drukuj zaznaczoną listę"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AutoSize = False
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(50, 35)
        '
        'TsBtKsieguj
        '
        Me.TsBtKsieguj.Image = CType(resources.GetObject("TsBtKsieguj.Image"), System.Drawing.Image)
        Me.TsBtKsieguj.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtKsieguj.Name = "TsBtKsieguj"
        Me.TsBtKsieguj.Size = New System.Drawing.Size(80, 32)
        Me.TsBtKsieguj.Tag = "KSIEGUJ"
        Me.TsBtKsieguj.Text = "Księguj"
        '
        'PnlRightFill
        '
        Me.PnlRightFill.Controls.Add(Me.ListV)
        Me.PnlRightFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlRightFill.Location = New System.Drawing.Point(0, 35)
        Me.PnlRightFill.Name = "PnlRightFill"
        Me.PnlRightFill.Size = New System.Drawing.Size(842, 332)
        Me.PnlRightFill.TabIndex = 2
        '
        'ListV
        '
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(0, 0)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(842, 332)
        Me.ListV.SmallImageList = Me.ImgLst
        Me.ListV.TabIndex = 0
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'ImgLst
        '
        Me.ImgLst.ImageStream = CType(resources.GetObject("ImgLst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLst.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLst.Images.SetKeyName(0, "Minus.ico")
        Me.ImgLst.Images.SetKeyName(1, "Plus.ICO")
        '
        'PnlRightBottom
        '
        Me.PnlRightBottom.Controls.Add(Me.ListVSub)
        Me.PnlRightBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlRightBottom.Location = New System.Drawing.Point(0, 367)
        Me.PnlRightBottom.Name = "PnlRightBottom"
        Me.PnlRightBottom.Size = New System.Drawing.Size(842, 246)
        Me.PnlRightBottom.TabIndex = 1
        '
        'ListVSub
        '
        Me.ListVSub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVSub.FullRowSelect = True
        Me.ListVSub.HideSelection = False
        Me.ListVSub.Location = New System.Drawing.Point(0, 0)
        Me.ListVSub.MultiSelect = False
        Me.ListVSub.Name = "ListVSub"
        Me.ListVSub.Size = New System.Drawing.Size(842, 246)
        Me.ListVSub.SmallImageList = Me.ImgLst
        Me.ListVSub.TabIndex = 1
        Me.ListVSub.UseCompatibleStateImageBehavior = False
        Me.ListVSub.View = System.Windows.Forms.View.Details
        '
        'PnlRightTop
        '
        Me.PnlRightTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlRightTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlRightTop.Name = "PnlRightTop"
        Me.PnlRightTop.Size = New System.Drawing.Size(842, 35)
        Me.PnlRightTop.TabIndex = 0
        '
        'frmGlobalImpDokKs
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(1182, 650)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGlobalImpDokKs"
        Me.Text = "Import dokumentów księgowych do wielu ewidencji"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlSplit.Panel1.ResumeLayout(False)
        Me.PnlSplit.Panel2.ResumeLayout(False)
        Me.PnlSplit.ResumeLayout(False)
        Me.PnlLeftFill.ResumeLayout(False)
        Me.PnlLeftTop.ResumeLayout(False)
        Me.PnlLeftTop.PerformLayout()
        Me.TsTreeV.ResumeLayout(False)
        Me.TsTreeV.PerformLayout()
        Me.PnlRightFill.ResumeLayout(False)
        Me.PnlRightBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlSplit As SplitContainer
    Friend WithEvents PnlLeftFill As Panel
    Friend WithEvents PnlLeftTop As Panel
    Friend WithEvents PnlRightBottom As Panel
    Friend WithEvents PnlRightTop As Panel
    Friend WithEvents PnlRightFill As Panel
    Friend WithEvents TreeV As TreeView
    Friend WithEvents ListV As ListView
    Friend WithEvents TsTreeV As ToolStrip
    Friend WithEvents TsTreeVBtOpenFile As ToolStripButton
    Friend WithEvents ListVSub As ListView
    Friend WithEvents ImgLst As ImageList
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents TsBtPrint As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents TsBtKsieguj As ToolStripButton
End Class
