<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmGlosyZb
    Inherits torlerel.frmBaseItem

    'Utrzymywane przez Menedżera formularzy systemu Windows.
    'NIE należy modyfikować za pomocą edytora kodu.

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować w Projektancie formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlosyZb))
        Me.CtxMnuListVGlosy = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuListVGlosySep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuListVGlosyGlosZa = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVGlosyGlosPrzeciw = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVGlosyGlosBrak = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListVGlosy = New System.Windows.Forms.ListView()
        Me.CHGlosyGlosowanie = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHGlosyGlosZa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHGlosyGlosPrzeciw = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHGlosyUdzial = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgLstBt = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LblFind = New System.Windows.Forms.Label()
        Me.TxtFind = New System.Windows.Forms.TextBox()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxFill = New System.Windows.Forms.GroupBox()
        Me.PanelFill.SuspendLayout()
        Me.CtxMnuListVGlosy.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(749, 596)
        '
        'CtxMnuListVGlosy
        '
        Me.CtxMnuListVGlosy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuListVGlosySep01, Me.CtxMnuListVGlosyGlosZa, Me.CtxMnuListVGlosyGlosPrzeciw, Me.CtxMnuListVGlosyGlosBrak})
        Me.CtxMnuListVGlosy.Name = "CtxMnuListVGlosy"
        Me.CtxMnuListVGlosy.Size = New System.Drawing.Size(185, 76)
        '
        'CtxMnuListVGlosySep01
        '
        Me.CtxMnuListVGlosySep01.Name = "CtxMnuListVGlosySep01"
        Me.CtxMnuListVGlosySep01.Size = New System.Drawing.Size(181, 6)
        '
        'CtxMnuListVGlosyGlosZa
        '
        Me.CtxMnuListVGlosyGlosZa.Name = "CtxMnuListVGlosyGlosZa"
        Me.CtxMnuListVGlosyGlosZa.Size = New System.Drawing.Size(184, 22)
        Me.CtxMnuListVGlosyGlosZa.Tag = "GLOSYGLOSZA"
        Me.CtxMnuListVGlosyGlosZa.Text = "Głos ""Za"""
        '
        'CtxMnuListVGlosyGlosPrzeciw
        '
        Me.CtxMnuListVGlosyGlosPrzeciw.Name = "CtxMnuListVGlosyGlosPrzeciw"
        Me.CtxMnuListVGlosyGlosPrzeciw.Size = New System.Drawing.Size(184, 22)
        Me.CtxMnuListVGlosyGlosPrzeciw.Tag = "GLOSYGLOSPRZECIW"
        Me.CtxMnuListVGlosyGlosPrzeciw.Text = "Głos ""Przeciw"""
        '
        'CtxMnuListVGlosyGlosBrak
        '
        Me.CtxMnuListVGlosyGlosBrak.Name = "CtxMnuListVGlosyGlosBrak"
        Me.CtxMnuListVGlosyGlosBrak.Size = New System.Drawing.Size(184, 22)
        Me.CtxMnuListVGlosyGlosBrak.Tag = "GLOSYGLOSBRAK"
        Me.CtxMnuListVGlosyGlosBrak.Text = "Brak głosu"
        '
        'ListVGlosy
        '
        Me.ListVGlosy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHGlosyGlosowanie, Me.CHGlosyGlosZa, Me.CHGlosyGlosPrzeciw, Me.CHGlosyUdzial})
        Me.ListVGlosy.ContextMenuStrip = Me.CtxMnuListVGlosy
        Me.ListVGlosy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVGlosy.FullRowSelect = True
        Me.ListVGlosy.Location = New System.Drawing.Point(3, 18)
        Me.ListVGlosy.Name = "ListVGlosy"
        Me.ListVGlosy.Size = New System.Drawing.Size(743, 516)
        Me.ListVGlosy.SmallImageList = Me.ImgListV
        Me.ListVGlosy.TabIndex = 503
        Me.ListVGlosy.UseCompatibleStateImageBehavior = False
        Me.ListVGlosy.View = System.Windows.Forms.View.Details
        '
        'CHGlosyGlosowanie
        '
        Me.CHGlosyGlosowanie.Text = "Głosowanie"
        Me.CHGlosyGlosowanie.Width = 400
        '
        'CHGlosyGlosZa
        '
        Me.CHGlosyGlosZa.Text = "Za"
        Me.CHGlosyGlosZa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHGlosyGlosZa.Width = 100
        '
        'CHGlosyGlosPrzeciw
        '
        Me.CHGlosyGlosPrzeciw.Text = "Przeciw"
        Me.CHGlosyGlosPrzeciw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHGlosyGlosPrzeciw.Width = 100
        '
        'CHGlosyUdzial
        '
        Me.CHGlosyUdzial.Text = "Udział / głos"
        Me.CHGlosyUdzial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHGlosyUdzial.Width = 100
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "CLIP08.ICO")
        '
        'ImgLstBt
        '
        Me.ImgLstBt.ImageStream = CType(resources.GetObject("ImgLstBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstBt.Images.SetKeyName(0, "New.ico")
        Me.ImgLstBt.Images.SetKeyName(1, "OPENFOLD.ICO")
        Me.ImgLstBt.Images.SetKeyName(2, "Delete.ico")
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(749, 59)
        Me.PnlTop.TabIndex = 0
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.Button1)
        Me.GBoxTop.Controls.Add(Me.LblFind)
        Me.GBoxTop.Controls.Add(Me.TxtFind)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(749, 59)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.Filtr16
        Me.Button1.Location = New System.Drawing.Point(287, 22)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(22, 22)
        Me.Button1.TabIndex = 2
        Me.Button1.Tag = "FILTR"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LblFind
        '
        Me.LblFind.AutoSize = True
        Me.LblFind.Location = New System.Drawing.Point(12, 25)
        Me.LblFind.Name = "LblFind"
        Me.LblFind.Size = New System.Drawing.Size(42, 17)
        Me.LblFind.TabIndex = 1
        Me.LblFind.Text = "Filtruj"
        '
        'TxtFind
        '
        Me.TxtFind.Location = New System.Drawing.Point(60, 22)
        Me.TxtFind.MaxLength = 50
        Me.TxtFind.Name = "TxtFind"
        Me.TxtFind.Size = New System.Drawing.Size(221, 22)
        Me.TxtFind.TabIndex = 0
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxFill)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 59)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(749, 537)
        Me.PnlFill.TabIndex = 1
        '
        'GBoxFill
        '
        Me.GBoxFill.Controls.Add(Me.ListVGlosy)
        Me.GBoxFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxFill.Location = New System.Drawing.Point(0, 0)
        Me.GBoxFill.Name = "GBoxFill"
        Me.GBoxFill.Size = New System.Drawing.Size(749, 537)
        Me.GBoxFill.TabIndex = 504
        Me.GBoxFill.TabStop = False
        Me.GBoxFill.Text = "Głosy"
        '
        'frmGlosyZb
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(749, 633)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Name = "frmGlosyZb"
        Me.Text = "Nanoszenie głosów"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.CtxMnuListVGlosy.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxFill.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CtxMnuListVGlosy As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuListVGlosySep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuListVGlosyGlosZa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVGlosyGlosPrzeciw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVGlosyGlosBrak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListVGlosy As System.Windows.Forms.ListView
    Friend WithEvents CHGlosyGlosowanie As ColumnHeader
    Friend WithEvents CHGlosyGlosZa As ColumnHeader
    Friend WithEvents CHGlosyGlosPrzeciw As ColumnHeader
    Friend WithEvents CHGlosyUdzial As ColumnHeader
    Friend WithEvents ImgListV As ImageList
    Friend WithEvents ImgLstBt As ImageList
    Friend WithEvents PnlFill As Panel
    Friend WithEvents PnlTop As Panel
    Friend WithEvents GBoxTop As GroupBox
    Friend WithEvents GBoxFill As GroupBox
    Friend WithEvents LblFind As Label
    Friend WithEvents TxtFind As TextBox
    Friend WithEvents Button1 As Button
End Class
