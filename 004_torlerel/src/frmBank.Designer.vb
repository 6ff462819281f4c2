<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBank
    Inherits torlerel.frmBaseDbItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBank))
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CboFormatEkspPP = New System.Windows.Forms.ComboBox()
        Me.LblFormatEkspPP = New System.Windows.Forms.Label()
        Me.TxtIdentyfikator = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxOddzialy = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabEwidencje = New System.Windows.Forms.TabPage()
        Me.ListVEwidencje = New System.Windows.Forms.ListView()
        Me.CHLpEwidencji = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHNazwaEwidencji = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHUlicaEwidencji = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuListVEwidencje = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuListVEwidencjeNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVEwidencjeSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuListVEwidencjeDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageListV = New System.Windows.Forms.ImageList(Me.components)
        Me.TabOddzialy = New System.Windows.Forms.TabPage()
        Me.ListVOddzialy = New System.Windows.Forms.ListView()
        Me.CHNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHIdentyfikator = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuListVOddzialy = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStListVOddzialyNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStListVOddzialyOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStListVOddzialySep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuStListVOddzialyDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxOddzialy.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabEwidencje.SuspendLayout()
        Me.CtxMnuListVEwidencje.SuspendLayout()
        Me.TabOddzialy.SuspendLayout()
        Me.CtxMnuListVOddzialy.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(722, 601)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GroupBox1)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(722, 141)
        Me.PnlTop.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CboFormatEkspPP)
        Me.GroupBox1.Controls.Add(Me.LblFormatEkspPP)
        Me.GroupBox1.Controls.Add(Me.TxtIdentyfikator)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtNazwa)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(722, 141)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'CboFormatEkspPP
        '
        Me.CboFormatEkspPP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFormatEkspPP.Enabled = False
        Me.CboFormatEkspPP.Location = New System.Drawing.Point(373, 100)
        Me.CboFormatEkspPP.Name = "CboFormatEkspPP"
        Me.CboFormatEkspPP.Size = New System.Drawing.Size(335, 24)
        Me.CboFormatEkspPP.TabIndex = 5
        '
        'LblFormatEkspPP
        '
        Me.LblFormatEkspPP.AutoSize = True
        Me.LblFormatEkspPP.Location = New System.Drawing.Point(371, 80)
        Me.LblFormatEkspPP.Name = "LblFormatEkspPP"
        Me.LblFormatEkspPP.Size = New System.Drawing.Size(234, 17)
        Me.LblFormatEkspPP.TabIndex = 4
        Me.LblFormatEkspPP.Text = "Format eksportu poleceń przelewów"
        '
        'TxtIdentyfikator
        '
        Me.TxtIdentyfikator.Location = New System.Drawing.Point(12, 102)
        Me.TxtIdentyfikator.MaxLength = 4
        Me.TxtIdentyfikator.Name = "TxtIdentyfikator"
        Me.TxtIdentyfikator.Size = New System.Drawing.Size(79, 22)
        Me.TxtIdentyfikator.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(220, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Czterocyfrowy identyfikator banku"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 42)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(696, 22)
        Me.TxtNazwa.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nazwa"
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxOddzialy)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 141)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(722, 460)
        Me.PnlFill.TabIndex = 1
        '
        'GBoxOddzialy
        '
        Me.GBoxOddzialy.Controls.Add(Me.TabControl1)
        Me.GBoxOddzialy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOddzialy.Location = New System.Drawing.Point(0, 0)
        Me.GBoxOddzialy.Name = "GBoxOddzialy"
        Me.GBoxOddzialy.Size = New System.Drawing.Size(722, 460)
        Me.GBoxOddzialy.TabIndex = 0
        Me.GBoxOddzialy.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabEwidencje)
        Me.TabControl1.Controls.Add(Me.TabOddzialy)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 18)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(716, 439)
        Me.TabControl1.TabIndex = 1
        '
        'TabEwidencje
        '
        Me.TabEwidencje.Controls.Add(Me.ListVEwidencje)
        Me.TabEwidencje.Location = New System.Drawing.Point(4, 25)
        Me.TabEwidencje.Name = "TabEwidencje"
        Me.TabEwidencje.Padding = New System.Windows.Forms.Padding(3)
        Me.TabEwidencje.Size = New System.Drawing.Size(708, 410)
        Me.TabEwidencje.TabIndex = 0
        Me.TabEwidencje.Text = "Obsługiwane ewidencje"
        Me.TabEwidencje.UseVisualStyleBackColor = True
        '
        'ListVEwidencje
        '
        Me.ListVEwidencje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHLpEwidencji, Me.CHNazwaEwidencji, Me.CHUlicaEwidencji})
        Me.ListVEwidencje.ContextMenuStrip = Me.CtxMnuListVEwidencje
        Me.ListVEwidencje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVEwidencje.FullRowSelect = True
        Me.ListVEwidencje.HideSelection = False
        Me.ListVEwidencje.Location = New System.Drawing.Point(3, 3)
        Me.ListVEwidencje.MultiSelect = False
        Me.ListVEwidencje.Name = "ListVEwidencje"
        Me.ListVEwidencje.Size = New System.Drawing.Size(702, 404)
        Me.ListVEwidencje.SmallImageList = Me.ImageListV
        Me.ListVEwidencje.TabIndex = 1
        Me.ListVEwidencje.UseCompatibleStateImageBehavior = False
        Me.ListVEwidencje.View = System.Windows.Forms.View.Details
        '
        'CHLpEwidencji
        '
        Me.CHLpEwidencji.Text = "Lp"
        '
        'CHNazwaEwidencji
        '
        Me.CHNazwaEwidencji.Text = "Nazwa"
        Me.CHNazwaEwidencji.Width = 300
        '
        'CHUlicaEwidencji
        '
        Me.CHUlicaEwidencji.Text = "Ulica"
        Me.CHUlicaEwidencji.Width = 300
        '
        'CtxMnuListVEwidencje
        '
        Me.CtxMnuListVEwidencje.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuListVEwidencjeNew, Me.CtxMnuListVEwidencjeSep01, Me.CtxMnuListVEwidencjeDelete})
        Me.CtxMnuListVEwidencje.Name = "CtxMnuStListV"
        Me.CtxMnuListVEwidencje.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.CtxMnuListVEwidencje.Size = New System.Drawing.Size(130, 54)
        '
        'CtxMnuListVEwidencjeNew
        '
        Me.CtxMnuListVEwidencjeNew.Image = My.Resources.Resources._New
        Me.CtxMnuListVEwidencjeNew.Name = "CtxMnuListVEwidencjeNew"
        Me.CtxMnuListVEwidencjeNew.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuListVEwidencjeNew.Tag = "NEWEWIDENCJA"
        Me.CtxMnuListVEwidencjeNew.Text = "Dodaj"
        '
        'CtxMnuListVEwidencjeSep01
        '
        Me.CtxMnuListVEwidencjeSep01.Name = "CtxMnuListVEwidencjeSep01"
        Me.CtxMnuListVEwidencjeSep01.Size = New System.Drawing.Size(131, 6)
        '
        'CtxMnuListVEwidencjeDelete
        '
        Me.CtxMnuListVEwidencjeDelete.Image = My.Resources.Resources.Delete16
        Me.CtxMnuListVEwidencjeDelete.Name = "CtxMnuListVEwidencjeDelete"
        Me.CtxMnuListVEwidencjeDelete.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuListVEwidencjeDelete.Tag = "DELETEEWIDENCJA"
        Me.CtxMnuListVEwidencjeDelete.Text = "Usuń"
        '
        'ImageListV
        '
        Me.ImageListV.ImageStream = CType(resources.GetObject("ImageListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListV.Images.SetKeyName(0, "Document.ico")
        '
        'TabOddzialy
        '
        Me.TabOddzialy.Controls.Add(Me.ListVOddzialy)
        Me.TabOddzialy.Location = New System.Drawing.Point(4, 25)
        Me.TabOddzialy.Name = "TabOddzialy"
        Me.TabOddzialy.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOddzialy.Size = New System.Drawing.Size(708, 410)
        Me.TabOddzialy.TabIndex = 1
        Me.TabOddzialy.Text = "Oddziały banku"
        Me.TabOddzialy.UseVisualStyleBackColor = True
        '
        'ListVOddzialy
        '
        Me.ListVOddzialy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHIdentyfikator})
        Me.ListVOddzialy.ContextMenuStrip = Me.CtxMnuListVOddzialy
        Me.ListVOddzialy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVOddzialy.FullRowSelect = True
        Me.ListVOddzialy.HideSelection = False
        Me.ListVOddzialy.Location = New System.Drawing.Point(3, 3)
        Me.ListVOddzialy.MultiSelect = False
        Me.ListVOddzialy.Name = "ListVOddzialy"
        Me.ListVOddzialy.Size = New System.Drawing.Size(702, 404)
        Me.ListVOddzialy.SmallImageList = Me.ImageListV
        Me.ListVOddzialy.TabIndex = 0
        Me.ListVOddzialy.UseCompatibleStateImageBehavior = False
        Me.ListVOddzialy.View = System.Windows.Forms.View.Details
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 500
        '
        'CHIdentyfikator
        '
        Me.CHIdentyfikator.Text = "Identyfikator"
        Me.CHIdentyfikator.Width = 120
        '
        'CtxMnuListVOddzialy
        '
        Me.CtxMnuListVOddzialy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStListVOddzialyNew, Me.CtxMnuStListVOddzialyOpen, Me.CtxMnuStListVOddzialySep01, Me.CtxMnuStListVOddzialyDelete})
        Me.CtxMnuListVOddzialy.Name = "CtxMnuStListV"
        Me.CtxMnuListVOddzialy.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.CtxMnuListVOddzialy.Size = New System.Drawing.Size(135, 76)
        '
        'CtxMnuStListVOddzialyNew
        '
        Me.CtxMnuStListVOddzialyNew.Image = My.Resources.Resources._New
        Me.CtxMnuStListVOddzialyNew.Name = "CtxMnuStListVOddzialyNew"
        Me.CtxMnuStListVOddzialyNew.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuStListVOddzialyNew.Tag = "NEWODDZIAL"
        Me.CtxMnuStListVOddzialyNew.Text = "Dodaj"
        '
        'CtxMnuStListVOddzialyOpen
        '
        Me.CtxMnuStListVOddzialyOpen.Image = My.Resources.Resources.Open16
        Me.CtxMnuStListVOddzialyOpen.Name = "CtxMnuStListVOddzialyOpen"
        Me.CtxMnuStListVOddzialyOpen.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuStListVOddzialyOpen.Tag = "OPENODDZIAL"
        Me.CtxMnuStListVOddzialyOpen.Text = "Edycja"
        '
        'CtxMnuStListVOddzialySep01
        '
        Me.CtxMnuStListVOddzialySep01.Name = "CtxMnuStListVOddzialySep01"
        Me.CtxMnuStListVOddzialySep01.Size = New System.Drawing.Size(131, 6)
        '
        'CtxMnuStListVOddzialyDelete
        '
        Me.CtxMnuStListVOddzialyDelete.Image = My.Resources.Resources.Delete16
        Me.CtxMnuStListVOddzialyDelete.Name = "CtxMnuStListVOddzialyDelete"
        Me.CtxMnuStListVOddzialyDelete.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuStListVOddzialyDelete.Tag = "DELETEODDZIAL"
        Me.CtxMnuStListVOddzialyDelete.Text = "Usuń"
        '
        'frmBank
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(722, 638)
        Me.Name = "frmBank"
        Me.Text = "Bank"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxOddzialy.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabEwidencje.ResumeLayout(False)
        Me.CtxMnuListVEwidencje.ResumeLayout(False)
        Me.TabOddzialy.ResumeLayout(False)
        Me.CtxMnuListVOddzialy.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlFill As Panel
    Friend WithEvents PnlTop As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TxtIdentyfikator As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GBoxOddzialy As GroupBox
    Friend WithEvents ListVOddzialy As ListView
    Friend WithEvents CHNazwa As ColumnHeader
    Friend WithEvents CHIdentyfikator As ColumnHeader
    Friend WithEvents CboFormatEkspPP As ComboBox
    Friend WithEvents LblFormatEkspPP As Label
    Friend WithEvents CtxMnuListVOddzialy As ContextMenuStrip
    Friend WithEvents CtxMnuStListVOddzialyNew As ToolStripMenuItem
    Friend WithEvents CtxMnuStListVOddzialyOpen As ToolStripMenuItem
    Friend WithEvents CtxMnuStListVOddzialySep01 As ToolStripSeparator
    Friend WithEvents CtxMnuStListVOddzialyDelete As ToolStripMenuItem
    Friend WithEvents ImageListV As ImageList
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabEwidencje As TabPage
    Friend WithEvents TabOddzialy As TabPage
    Friend WithEvents ListVEwidencje As ListView
    Friend WithEvents CHNazwaEwidencji As ColumnHeader
    Friend WithEvents CHUlicaEwidencji As ColumnHeader
    Friend WithEvents CHLpEwidencji As ColumnHeader
    Friend WithEvents CtxMnuListVEwidencje As ContextMenuStrip
    Friend WithEvents CtxMnuListVEwidencjeNew As ToolStripMenuItem
    Friend WithEvents CtxMnuListVEwidencjeSep01 As ToolStripSeparator
    Friend WithEvents CtxMnuListVEwidencjeDelete As ToolStripMenuItem
End Class
