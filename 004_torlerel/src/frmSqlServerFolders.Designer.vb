Partial Public NotInheritable Class frmSqlServerFolders
	Inherits frmBaseItem

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GBoxFile As System.Windows.Forms.GroupBox
	Friend WithEvents GBoxTree As System.Windows.Forms.GroupBox
	Friend WithEvents TreeV As System.Windows.Forms.TreeView
	Friend WithEvents CboFileName As System.Windows.Forms.ComboBox
    Friend WithEvents ImgListTreeV As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSqlServerFolders))
        GBoxFile = New System.Windows.Forms.GroupBox()
        CboFileName = New System.Windows.Forms.ComboBox()
        GBoxTree = New System.Windows.Forms.GroupBox()
        TreeV = New System.Windows.Forms.TreeView()
        ImgListTreeV = New System.Windows.Forms.ImageList(components)
        PanelFill.SuspendLayout()
        GBoxFile.SuspendLayout()
        GBoxTree.SuspendLayout()
        SuspendLayout()
        ' 
        ' PanelFill
        ' 
        PanelFill.Controls.Add(GBoxFile)
        PanelFill.Controls.Add(GBoxTree)
        PanelFill.Size = New System.Drawing.Size(503, 373)
        ' 
        ' GBoxFile
        ' 
        GBoxFile.Controls.Add(CboFileName)
        GBoxFile.Dock = System.Windows.Forms.DockStyle.Fill
        GBoxFile.Location = New System.Drawing.Point(0, 254)
        GBoxFile.Name = "GBoxFile"
        GBoxFile.Size = New System.Drawing.Size(503, 119)
        GBoxFile.TabIndex = 3
        GBoxFile.TabStop = False
        GBoxFile.Text = "Nazwa pliku"
        ' 
        ' CboFileName
        ' 
        CboFileName.Location = New System.Drawing.Point(14, 28)
        CboFileName.Name = "CboFileName"
        CboFileName.Size = New System.Drawing.Size(471, 24)
        CboFileName.TabIndex = 0
        ' 
        ' GBoxTree
        ' 
        GBoxTree.Controls.Add(TreeV)
        GBoxTree.Dock = System.Windows.Forms.DockStyle.Top
        GBoxTree.Location = New System.Drawing.Point(0, 0)
        GBoxTree.Name = "GBoxTree"
        GBoxTree.Size = New System.Drawing.Size(503, 254)
        GBoxTree.TabIndex = 2
        GBoxTree.TabStop = False
        GBoxTree.Text = "Katalogi"
        ' 
        ' TreeV
        ' 
        TreeV.ImageIndex = 0
        TreeV.ImageList = ImgListTreeV
        TreeV.Location = New System.Drawing.Point(14, 23)
        TreeV.Name = "TreeV"
        TreeV.SelectedImageIndex = 0
        TreeV.Size = New System.Drawing.Size(471, 217)
        TreeV.TabIndex = 0
        ' 
        ' ImgListTreeV
        ' 
        ImgListTreeV.ImageStream = CType(resources.GetObject("ImgListTreeV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ImgListTreeV.TransparentColor = System.Drawing.Color.Transparent
        ImgListTreeV.Images.SetKeyName(0, "")
        ImgListTreeV.Images.SetKeyName(1, "")
        ' 
        ' frmSqlServerFolders
        ' 
        AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Buttons = "OK;CLOSE"
        ClientSize = New System.Drawing.Size(503, 373)
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Name = "frmSqlServerFolders"
        Text = "Wybór katalogu / pliku"
        PanelFill.ResumeLayout(False)
        GBoxFile.ResumeLayout(False)
        GBoxTree.ResumeLayout(False)
        ResumeLayout(False)

    End Sub
End Class
