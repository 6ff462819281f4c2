<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanKontChk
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node1")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node2")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node0", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlanKontChk))
        Me.TreeV = New System.Windows.Forms.TreeView()
        Me.ImgListTreeV = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.TreeV)
        Me.PanelFill.Size = New System.Drawing.Size(643, 426)
        '
        'TreeV
        '
        Me.TreeV.CheckBoxes = True
        Me.TreeV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeV.ImageIndex = 0
        Me.TreeV.ImageList = Me.ImgListTreeV
        Me.TreeV.Indent = 19
        Me.TreeV.ItemHeight = 18
        Me.TreeV.Location = New System.Drawing.Point(0, 0)
        Me.TreeV.Name = "TreeV"
        TreeNode1.Name = "Node1"
        TreeNode1.Text = "Node1"
        TreeNode2.Name = "Node2"
        TreeNode2.Text = "Node2"
        TreeNode3.Name = "Node0"
        TreeNode3.Text = "Node0"
        Me.TreeV.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode3})
        Me.TreeV.SelectedImageIndex = 0
        Me.TreeV.Size = New System.Drawing.Size(643, 426)
        Me.TreeV.TabIndex = 0
        Me.TreeV.Tag = "DEFAULT"
        '
        'ImgListTreeV
        '
        Me.ImgListTreeV.ImageStream = CType(resources.GetObject("ImgListTreeV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTreeV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTreeV.Images.SetKeyName(0, "")
        Me.ImgListTreeV.Images.SetKeyName(1, "")
        Me.ImgListTreeV.Images.SetKeyName(2, "")
        Me.ImgListTreeV.Images.SetKeyName(3, "Face.ico")
        '
        'frmPlanKontChk
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(643, 463)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPlanKontChk"
        Me.Text = "Konta"
        Me.PanelFill.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeV As System.Windows.Forms.TreeView
    Friend WithEvents ImgListTreeV As System.Windows.Forms.ImageList
End Class
