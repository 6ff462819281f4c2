Partial Class frmInfoList
    Inherits torlerel.frmBaseItem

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfoList))
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHInfoType = New System.Windows.Forms.ColumnHeader()
        Me.CHOpis = New System.Windows.Forms.ColumnHeader()
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.LblOpis = New System.Windows.Forms.Label()
        Me.CtxMnuStListV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.CtxMnuStListV.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(785, 576)
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        Me.ImgListV.Images.SetKeyName(1, "")
        Me.ImgListV.Images.SetKeyName(2, "blad.ico")
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ListV)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(785, 428)
        Me.GBox.TabIndex = 3
        Me.GBox.TabStop = False
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHInfoType, Me.CHOpis})
        Me.ListV.ContextMenuStrip = Me.CtxMnuStListV
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(3, 18)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(779, 407)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 0
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHInfoType
        '
        Me.CHInfoType.Text = ""
        Me.CHInfoType.Width = 150
        '
        'CHOpis
        '
        Me.CHOpis.Text = "Opis"
        Me.CHOpis.Width = 600
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.LblOpis)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GBox01.Location = New System.Drawing.Point(0, 428)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(785, 148)
        Me.GBox01.TabIndex = 2
        Me.GBox01.TabStop = False
        '
        'LblOpis
        '
        Me.LblOpis.Location = New System.Drawing.Point(3, 18)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(776, 116)
        Me.LblOpis.TabIndex = 0
        Me.LblOpis.Text = "_"
        Me.LblOpis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CtxMnuStListV
        '
        Me.CtxMnuStListV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStCopy})
        Me.CtxMnuStListV.Name = "CtxMnuStListV"
        Me.CtxMnuStListV.Size = New System.Drawing.Size(131, 26)
        '
        'CtxMnuStCopy
        '
        Me.CtxMnuStCopy.Name = "CtxMnuStCopy"
        Me.CtxMnuStCopy.Size = New System.Drawing.Size(130, 22)
        Me.CtxMnuStCopy.Tag = "COPY"
        Me.CtxMnuStCopy.Text = "Kopiuj"
        '
        'frmInfoList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK"
        Me.ClientSize = New System.Drawing.Size(785, 613)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmInfoList"
        Me.Text = "Informacje"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.CtxMnuStListV.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents CHInfoType As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHOpis As System.Windows.Forms.ColumnHeader
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents CtxMnuStListV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuStCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblOpis As System.Windows.Forms.Label
End Class
