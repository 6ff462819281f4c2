<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrupaCechyZapisu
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGrupaCechyZapisu))
    Me.PnlTop = New System.Windows.Forms.Panel()
    Me.GBoxTop = New System.Windows.Forms.GroupBox()
    Me.LblNazwaGrupy = New System.Windows.Forms.Label()
    Me.TxtNazwaGrupy = New System.Windows.Forms.TextBox()
    Me.PnlFill = New System.Windows.Forms.Panel()
    Me.PnlCechy = New System.Windows.Forms.Panel()
    Me.GBoxCechy = New System.Windows.Forms.GroupBox()
    Me.ListVCechy = New System.Windows.Forms.ListView()
    Me.CHCechyNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.CtxMnuStripCechy = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.CtxMnuStripCechyNew = New System.Windows.Forms.ToolStripMenuItem()
    Me.CtxMnuStripCechyOpen = New System.Windows.Forms.ToolStripMenuItem()
    Me.CtxMnuStripCechySep01 = New System.Windows.Forms.ToolStripSeparator()
    Me.CtxMnuStripCechyDelete = New System.Windows.Forms.ToolStripMenuItem()
    Me.ImgListListV = New System.Windows.Forms.ImageList(Me.components)
    Me.ToolStripCechy = New System.Windows.Forms.ToolStrip()
    Me.ToolStripCechyNew = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripCechyOpen = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripCechySep01 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolStripCechyDelete = New System.Windows.Forms.ToolStripButton()
    Me.PnlPodgrupy = New System.Windows.Forms.Panel()
    Me.GBoxPodgrupy = New System.Windows.Forms.GroupBox()
    Me.ListVPodgrupy = New System.Windows.Forms.ListView()
    Me.CHPodgrupyNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.CtxMnuStripPodgrupy = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.CtxMnuStripPodgrupyNew = New System.Windows.Forms.ToolStripMenuItem()
    Me.CtxMnuStripPodgrupyOpen = New System.Windows.Forms.ToolStripMenuItem()
    Me.CtxMnuStripPodgrupySep01 = New System.Windows.Forms.ToolStripSeparator()
    Me.CtxMnuStripPodgrupyDelete = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripPodgrupy = New System.Windows.Forms.ToolStrip()
    Me.ToolStripPodgrupyNew = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripPodgrupyOpen = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripPodgrupySep01 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolStripPodgrupyDelete = New System.Windows.Forms.ToolStripButton()
    Me.PanelFill.SuspendLayout()
    Me.PnlTop.SuspendLayout()
    Me.GBoxTop.SuspendLayout()
    Me.PnlFill.SuspendLayout()
    Me.PnlCechy.SuspendLayout()
    Me.GBoxCechy.SuspendLayout()
    Me.CtxMnuStripCechy.SuspendLayout()
    Me.ToolStripCechy.SuspendLayout()
    Me.PnlPodgrupy.SuspendLayout()
    Me.GBoxPodgrupy.SuspendLayout()
    Me.CtxMnuStripPodgrupy.SuspendLayout()
    Me.ToolStripPodgrupy.SuspendLayout()
    Me.SuspendLayout()
    '
    'PanelFill
    '
    Me.PanelFill.Controls.Add(Me.PnlFill)
    Me.PanelFill.Controls.Add(Me.PnlTop)
    Me.PanelFill.Size = New System.Drawing.Size(607, 654)
    '
    'PnlTop
    '
    Me.PnlTop.Controls.Add(Me.GBoxTop)
    Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
    Me.PnlTop.Location = New System.Drawing.Point(0, 0)
    Me.PnlTop.Name = "PnlTop"
    Me.PnlTop.Size = New System.Drawing.Size(607, 100)
    Me.PnlTop.TabIndex = 0
    '
    'GBoxTop
    '
    Me.GBoxTop.Controls.Add(Me.LblNazwaGrupy)
    Me.GBoxTop.Controls.Add(Me.TxtNazwaGrupy)
    Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
    Me.GBoxTop.Name = "GBoxTop"
    Me.GBoxTop.Size = New System.Drawing.Size(607, 100)
    Me.GBoxTop.TabIndex = 0
    Me.GBoxTop.TabStop = False
    Me.GBoxTop.Text = "Grupa cech"
    '
    'LblNazwaGrupy
    '
    Me.LblNazwaGrupy.AutoSize = True
    Me.LblNazwaGrupy.Location = New System.Drawing.Point(12, 29)
    Me.LblNazwaGrupy.Name = "LblNazwaGrupy"
    Me.LblNazwaGrupy.Size = New System.Drawing.Size(90, 17)
    Me.LblNazwaGrupy.TabIndex = 1
    Me.LblNazwaGrupy.Text = "Nazwa grupy"
    '
    'TxtNazwaGrupy
    '
    Me.TxtNazwaGrupy.Location = New System.Drawing.Point(12, 52)
    Me.TxtNazwaGrupy.Name = "TxtNazwaGrupy"
    Me.TxtNazwaGrupy.Size = New System.Drawing.Size(579, 22)
    Me.TxtNazwaGrupy.TabIndex = 0
    '
    'PnlFill
    '
    Me.PnlFill.Controls.Add(Me.PnlCechy)
    Me.PnlFill.Controls.Add(Me.PnlPodgrupy)
    Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PnlFill.Location = New System.Drawing.Point(0, 100)
    Me.PnlFill.Name = "PnlFill"
    Me.PnlFill.Size = New System.Drawing.Size(607, 554)
    Me.PnlFill.TabIndex = 1
    '
    'PnlCechy
    '
    Me.PnlCechy.Controls.Add(Me.GBoxCechy)
    Me.PnlCechy.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PnlCechy.Location = New System.Drawing.Point(0, 286)
    Me.PnlCechy.Name = "PnlCechy"
    Me.PnlCechy.Size = New System.Drawing.Size(607, 268)
    Me.PnlCechy.TabIndex = 1
    '
    'GBoxCechy
    '
    Me.GBoxCechy.Controls.Add(Me.ListVCechy)
    Me.GBoxCechy.Controls.Add(Me.ToolStripCechy)
    Me.GBoxCechy.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBoxCechy.Location = New System.Drawing.Point(0, 0)
    Me.GBoxCechy.Name = "GBoxCechy"
    Me.GBoxCechy.Size = New System.Drawing.Size(607, 268)
    Me.GBoxCechy.TabIndex = 2
    Me.GBoxCechy.TabStop = False
    Me.GBoxCechy.Text = "Cechy"
    '
    'ListVCechy
    '
    Me.ListVCechy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHCechyNazwa})
    Me.ListVCechy.ContextMenuStrip = Me.CtxMnuStripCechy
    Me.ListVCechy.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ListVCechy.FullRowSelect = True
    Me.ListVCechy.HideSelection = False
    Me.ListVCechy.Location = New System.Drawing.Point(3, 43)
    Me.ListVCechy.Name = "ListVCechy"
    Me.ListVCechy.Size = New System.Drawing.Size(601, 222)
    Me.ListVCechy.SmallImageList = Me.ImgListListV
    Me.ListVCechy.TabIndex = 2
    Me.ListVCechy.UseCompatibleStateImageBehavior = False
    Me.ListVCechy.View = System.Windows.Forms.View.Details
    '
    'CHCechyNazwa
    '
    Me.CHCechyNazwa.Text = "Nazwa"
    Me.CHCechyNazwa.Width = 500
    '
    'CtxMnuStripCechy
    '
    Me.CtxMnuStripCechy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripCechyNew, Me.CtxMnuStripCechyOpen, Me.CtxMnuStripCechySep01, Me.CtxMnuStripCechyDelete})
    Me.CtxMnuStripCechy.Name = "CtxMnuStripPodgrupy"
    Me.CtxMnuStripCechy.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
    Me.CtxMnuStripCechy.Size = New System.Drawing.Size(135, 76)
    '
    'CtxMnuStripCechyNew
    '
    Me.CtxMnuStripCechyNew.Image = Global.torlerel.My.Resources.Resources._New
    Me.CtxMnuStripCechyNew.Name = "CtxMnuStripCechyNew"
    Me.CtxMnuStripCechyNew.Size = New System.Drawing.Size(134, 22)
    Me.CtxMnuStripCechyNew.Tag = "NEWCECHA"
    Me.CtxMnuStripCechyNew.Text = "Dodaj"
    '
    'CtxMnuStripCechyOpen
    '
    Me.CtxMnuStripCechyOpen.Image = Global.torlerel.My.Resources.Resources.Open
    Me.CtxMnuStripCechyOpen.Name = "CtxMnuStripCechyOpen"
    Me.CtxMnuStripCechyOpen.Size = New System.Drawing.Size(134, 22)
    Me.CtxMnuStripCechyOpen.Tag = "OPENCECHA"
    Me.CtxMnuStripCechyOpen.Text = "Edycja"
    '
    'CtxMnuStripCechySep01
    '
    Me.CtxMnuStripCechySep01.Name = "CtxMnuStripCechySep01"
    Me.CtxMnuStripCechySep01.Size = New System.Drawing.Size(131, 6)
    '
    'CtxMnuStripCechyDelete
    '
    Me.CtxMnuStripCechyDelete.Image = Global.torlerel.My.Resources.Resources.Delete
    Me.CtxMnuStripCechyDelete.Name = "CtxMnuStripCechyDelete"
    Me.CtxMnuStripCechyDelete.Size = New System.Drawing.Size(134, 22)
    Me.CtxMnuStripCechyDelete.Tag = "DELETECECHA"
    Me.CtxMnuStripCechyDelete.Text = "Usuń"
    '
    'ImgListListV
    '
    Me.ImgListListV.ImageStream = CType(resources.GetObject("ImgListListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImgListListV.TransparentColor = System.Drawing.Color.Transparent
    Me.ImgListListV.Images.SetKeyName(0, "CRDFLE13.ICO")
    '
    'ToolStripCechy
    '
    Me.ToolStripCechy.ImageScalingSize = New System.Drawing.Size(18, 18)
    Me.ToolStripCechy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripCechyNew, Me.ToolStripCechyOpen, Me.ToolStripCechySep01, Me.ToolStripCechyDelete})
    Me.ToolStripCechy.Location = New System.Drawing.Point(3, 18)
    Me.ToolStripCechy.Name = "ToolStripCechy"
    Me.ToolStripCechy.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
    Me.ToolStripCechy.Size = New System.Drawing.Size(601, 25)
    Me.ToolStripCechy.TabIndex = 1
    Me.ToolStripCechy.Text = "ToolStrip1"
    '
    'ToolStripCechyNew
    '
    Me.ToolStripCechyNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolStripCechyNew.Image = Global.torlerel.My.Resources.Resources._New
    Me.ToolStripCechyNew.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripCechyNew.Name = "ToolStripCechyNew"
    Me.ToolStripCechyNew.Size = New System.Drawing.Size(23, 22)
    Me.ToolStripCechyNew.Tag = "NEWCECHA"
    Me.ToolStripCechyNew.Text = "Dodaj"
    '
    'ToolStripCechyOpen
    '
    Me.ToolStripCechyOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolStripCechyOpen.Image = Global.torlerel.My.Resources.Resources.Open
    Me.ToolStripCechyOpen.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripCechyOpen.Name = "ToolStripCechyOpen"
    Me.ToolStripCechyOpen.Size = New System.Drawing.Size(23, 22)
    Me.ToolStripCechyOpen.Tag = "OPENCECHA"
    Me.ToolStripCechyOpen.Text = "Edycja"
    '
    'ToolStripCechySep01
    '
    Me.ToolStripCechySep01.Name = "ToolStripCechySep01"
    Me.ToolStripCechySep01.Size = New System.Drawing.Size(6, 25)
    '
    'ToolStripCechyDelete
    '
    Me.ToolStripCechyDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolStripCechyDelete.Image = Global.torlerel.My.Resources.Resources.Delete
    Me.ToolStripCechyDelete.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripCechyDelete.Name = "ToolStripCechyDelete"
    Me.ToolStripCechyDelete.Size = New System.Drawing.Size(23, 22)
    Me.ToolStripCechyDelete.Tag = "DELETECECHA"
    Me.ToolStripCechyDelete.Text = "Usuń"
    '
    'PnlPodgrupy
    '
    Me.PnlPodgrupy.Controls.Add(Me.GBoxPodgrupy)
    Me.PnlPodgrupy.Dock = System.Windows.Forms.DockStyle.Top
    Me.PnlPodgrupy.Location = New System.Drawing.Point(0, 0)
    Me.PnlPodgrupy.Name = "PnlPodgrupy"
    Me.PnlPodgrupy.Size = New System.Drawing.Size(607, 286)
    Me.PnlPodgrupy.TabIndex = 0
    '
    'GBoxPodgrupy
    '
    Me.GBoxPodgrupy.Controls.Add(Me.ListVPodgrupy)
    Me.GBoxPodgrupy.Controls.Add(Me.ToolStripPodgrupy)
    Me.GBoxPodgrupy.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBoxPodgrupy.Location = New System.Drawing.Point(0, 0)
    Me.GBoxPodgrupy.Name = "GBoxPodgrupy"
    Me.GBoxPodgrupy.Size = New System.Drawing.Size(607, 286)
    Me.GBoxPodgrupy.TabIndex = 1
    Me.GBoxPodgrupy.TabStop = False
    Me.GBoxPodgrupy.Text = "Podgrupy"
    '
    'ListVPodgrupy
    '
    Me.ListVPodgrupy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHPodgrupyNazwa})
    Me.ListVPodgrupy.ContextMenuStrip = Me.CtxMnuStripPodgrupy
    Me.ListVPodgrupy.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ListVPodgrupy.FullRowSelect = True
    Me.ListVPodgrupy.HideSelection = False
    Me.ListVPodgrupy.Location = New System.Drawing.Point(3, 43)
    Me.ListVPodgrupy.Name = "ListVPodgrupy"
    Me.ListVPodgrupy.Size = New System.Drawing.Size(601, 240)
    Me.ListVPodgrupy.SmallImageList = Me.ImgListListV
    Me.ListVPodgrupy.TabIndex = 2
    Me.ListVPodgrupy.UseCompatibleStateImageBehavior = False
    Me.ListVPodgrupy.View = System.Windows.Forms.View.Details
    '
    'CHPodgrupyNazwa
    '
    Me.CHPodgrupyNazwa.Text = "Nazwa"
    Me.CHPodgrupyNazwa.Width = 500
    '
    'CtxMnuStripPodgrupy
    '
    Me.CtxMnuStripPodgrupy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripPodgrupyNew, Me.CtxMnuStripPodgrupyOpen, Me.CtxMnuStripPodgrupySep01, Me.CtxMnuStripPodgrupyDelete})
    Me.CtxMnuStripPodgrupy.Name = "CtxMnuStripPodgrupy"
    Me.CtxMnuStripPodgrupy.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
    Me.CtxMnuStripPodgrupy.Size = New System.Drawing.Size(135, 76)
    '
    'CtxMnuStripPodgrupyNew
    '
    Me.CtxMnuStripPodgrupyNew.Image = Global.torlerel.My.Resources.Resources._New
    Me.CtxMnuStripPodgrupyNew.Name = "CtxMnuStripPodgrupyNew"
    Me.CtxMnuStripPodgrupyNew.Size = New System.Drawing.Size(134, 22)
    Me.CtxMnuStripPodgrupyNew.Tag = "NEWPODGRUPA"
    Me.CtxMnuStripPodgrupyNew.Text = "Dodaj"
    '
    'CtxMnuStripPodgrupyOpen
    '
    Me.CtxMnuStripPodgrupyOpen.Image = Global.torlerel.My.Resources.Resources.Open
    Me.CtxMnuStripPodgrupyOpen.Name = "CtxMnuStripPodgrupyOpen"
    Me.CtxMnuStripPodgrupyOpen.Size = New System.Drawing.Size(134, 22)
    Me.CtxMnuStripPodgrupyOpen.Tag = "OPENPODGRUPA"
    Me.CtxMnuStripPodgrupyOpen.Text = "Edycja"
    '
    'CtxMnuStripPodgrupySep01
    '
    Me.CtxMnuStripPodgrupySep01.Name = "CtxMnuStripPodgrupySep01"
    Me.CtxMnuStripPodgrupySep01.Size = New System.Drawing.Size(131, 6)
    '
    'CtxMnuStripPodgrupyDelete
    '
    Me.CtxMnuStripPodgrupyDelete.Image = Global.torlerel.My.Resources.Resources.Delete
    Me.CtxMnuStripPodgrupyDelete.Name = "CtxMnuStripPodgrupyDelete"
    Me.CtxMnuStripPodgrupyDelete.Size = New System.Drawing.Size(134, 22)
    Me.CtxMnuStripPodgrupyDelete.Tag = "DELETEPODGRUPA"
    Me.CtxMnuStripPodgrupyDelete.Text = "Usuń"
    '
    'ToolStripPodgrupy
    '
    Me.ToolStripPodgrupy.ImageScalingSize = New System.Drawing.Size(18, 18)
    Me.ToolStripPodgrupy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripPodgrupyNew, Me.ToolStripPodgrupyOpen, Me.ToolStripPodgrupySep01, Me.ToolStripPodgrupyDelete})
    Me.ToolStripPodgrupy.Location = New System.Drawing.Point(3, 18)
    Me.ToolStripPodgrupy.Name = "ToolStripPodgrupy"
    Me.ToolStripPodgrupy.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
    Me.ToolStripPodgrupy.Size = New System.Drawing.Size(601, 25)
    Me.ToolStripPodgrupy.TabIndex = 1
    Me.ToolStripPodgrupy.Text = "ToolStrip1"
    '
    'ToolStripPodgrupyNew
    '
    Me.ToolStripPodgrupyNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolStripPodgrupyNew.Image = Global.torlerel.My.Resources.Resources._New
    Me.ToolStripPodgrupyNew.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripPodgrupyNew.Name = "ToolStripPodgrupyNew"
    Me.ToolStripPodgrupyNew.Size = New System.Drawing.Size(23, 22)
    Me.ToolStripPodgrupyNew.Tag = "NEWPODGRUPA"
    Me.ToolStripPodgrupyNew.Text = "Dodaj"
    '
    'ToolStripPodgrupyOpen
    '
    Me.ToolStripPodgrupyOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolStripPodgrupyOpen.Image = Global.torlerel.My.Resources.Resources.Open
    Me.ToolStripPodgrupyOpen.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripPodgrupyOpen.Name = "ToolStripPodgrupyOpen"
    Me.ToolStripPodgrupyOpen.Size = New System.Drawing.Size(23, 22)
    Me.ToolStripPodgrupyOpen.Tag = "OPENPODGRUPA"
    Me.ToolStripPodgrupyOpen.Text = "Edycja"
    '
    'ToolStripPodgrupySep01
    '
    Me.ToolStripPodgrupySep01.Name = "ToolStripPodgrupySep01"
    Me.ToolStripPodgrupySep01.Size = New System.Drawing.Size(6, 25)
    '
    'ToolStripPodgrupyDelete
    '
    Me.ToolStripPodgrupyDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolStripPodgrupyDelete.Image = Global.torlerel.My.Resources.Resources.Delete
    Me.ToolStripPodgrupyDelete.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripPodgrupyDelete.Name = "ToolStripPodgrupyDelete"
    Me.ToolStripPodgrupyDelete.Size = New System.Drawing.Size(23, 22)
    Me.ToolStripPodgrupyDelete.Tag = "DELETEPODGRUPA"
    Me.ToolStripPodgrupyDelete.Text = "Usuń"
    '
    'frmGrupaCechyZapisu
    '
    Me.ClientSize = New System.Drawing.Size(607, 691)
    Me.Name = "frmGrupaCechyZapisu"
    Me.Text = "Cechy zapisów księgowych"
    Me.Controls.SetChildIndex(Me.PanelFill, 0)
    Me.PanelFill.ResumeLayout(False)
    Me.PnlTop.ResumeLayout(False)
    Me.GBoxTop.ResumeLayout(False)
    Me.GBoxTop.PerformLayout()
    Me.PnlFill.ResumeLayout(False)
    Me.PnlCechy.ResumeLayout(False)
    Me.GBoxCechy.ResumeLayout(False)
    Me.GBoxCechy.PerformLayout()
    Me.CtxMnuStripCechy.ResumeLayout(False)
    Me.ToolStripCechy.ResumeLayout(False)
    Me.ToolStripCechy.PerformLayout()
    Me.PnlPodgrupy.ResumeLayout(False)
    Me.GBoxPodgrupy.ResumeLayout(False)
    Me.GBoxPodgrupy.PerformLayout()
    Me.CtxMnuStripPodgrupy.ResumeLayout(False)
    Me.ToolStripPodgrupy.ResumeLayout(False)
    Me.ToolStripPodgrupy.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents PnlFill As System.Windows.Forms.Panel
  Friend WithEvents PnlTop As System.Windows.Forms.Panel
  Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
  Friend WithEvents LblNazwaGrupy As System.Windows.Forms.Label
  Friend WithEvents TxtNazwaGrupy As System.Windows.Forms.TextBox
  Friend WithEvents PnlCechy As System.Windows.Forms.Panel
  Friend WithEvents PnlPodgrupy As System.Windows.Forms.Panel
  Friend WithEvents GBoxPodgrupy As System.Windows.Forms.GroupBox
  Friend WithEvents ToolStripPodgrupy As System.Windows.Forms.ToolStrip
  Friend WithEvents ToolStripPodgrupyNew As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripPodgrupyOpen As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripPodgrupySep01 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripPodgrupyDelete As System.Windows.Forms.ToolStripButton
  Friend WithEvents ListVPodgrupy As System.Windows.Forms.ListView
  Friend WithEvents CHPodgrupyNazwa As System.Windows.Forms.ColumnHeader
  Friend WithEvents GBoxCechy As System.Windows.Forms.GroupBox
  Friend WithEvents ListVCechy As System.Windows.Forms.ListView
  Friend WithEvents CHCechyNazwa As System.Windows.Forms.ColumnHeader
  Friend WithEvents ToolStripCechy As System.Windows.Forms.ToolStrip
  Friend WithEvents ToolStripCechyNew As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripCechyOpen As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripCechySep01 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripCechyDelete As System.Windows.Forms.ToolStripButton
  Friend WithEvents CtxMnuStripPodgrupy As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents CtxMnuStripPodgrupyNew As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CtxMnuStripPodgrupyOpen As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CtxMnuStripPodgrupySep01 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents CtxMnuStripPodgrupyDelete As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CtxMnuStripCechy As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents CtxMnuStripCechyNew As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CtxMnuStripCechyOpen As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents CtxMnuStripCechySep01 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents CtxMnuStripCechyDelete As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ImgListListV As System.Windows.Forms.ImageList
End Class
