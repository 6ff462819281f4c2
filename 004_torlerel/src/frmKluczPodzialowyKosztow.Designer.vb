<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKluczPodzialowyKosztow
    Inherits frmBaseDbItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKluczPodzialowyKosztow))
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxSkladniki = New System.Windows.Forms.GroupBox()
        Me.ListVSkladniki = New System.Windows.Forms.ListView()
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.CtxMnuListV = New torlerel.PVContextMenu()
        Me.CtxMnuListVNew = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVDelete = New torlerel.PVContextMenu.CMenuItem()
        Me.PanelFill.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxSkladniki.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(656, 382)
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.PnlFill)
        Me.PnlMain.Controls.Add(Me.PnlTop)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(656, 382)
        Me.PnlMain.TabIndex = 0
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxSkladniki)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 76)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(656, 306)
        Me.PnlFill.TabIndex = 1
        '
        'GBoxSkladniki
        '
        Me.GBoxSkladniki.Controls.Add(Me.ListVSkladniki)
        Me.GBoxSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxSkladniki.Location = New System.Drawing.Point(0, 0)
        Me.GBoxSkladniki.Name = "GBoxSkladniki"
        Me.GBoxSkladniki.Size = New System.Drawing.Size(656, 306)
        Me.GBoxSkladniki.TabIndex = 0
        Me.GBoxSkladniki.TabStop = False
        Me.GBoxSkladniki.Text = "Składniki"
        '
        'ListVSkladniki
        '
        Me.ListVSkladniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa})
        Me.ListVSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVSkladniki.Location = New System.Drawing.Point(3, 18)
        Me.ListVSkladniki.MultiSelect = False
        Me.ListVSkladniki.Name = "ListVSkladniki"
        Me.ListVSkladniki.Size = New System.Drawing.Size(650, 285)
        Me.ListVSkladniki.StateImageList = Me.ImgList
        Me.ListVSkladniki.TabIndex = 0
        Me.ListVSkladniki.UseCompatibleStateImageBehavior = False
        Me.ListVSkladniki.View = System.Windows.Forms.View.Details
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa składnika"
        Me.CHNazwa.Width = 600
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "New16.ico")
        Me.ImgList.Images.SetKeyName(1, "Delete16.ico")
        Me.ImgList.Images.SetKeyName(2, "CLIP07.ICO")
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(656, 76)
        Me.PnlTop.TabIndex = 0
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.TxtNazwa)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(656, 76)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        Me.GBoxTop.Text = "Nazwa "
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 30)
        Me.TxtNazwa.MaxLength = 100
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(632, 22)
        Me.TxtNazwa.TabIndex = 0
        '
        'CtxMnuListV
        '
        Me.CtxMnuListV.ImageList = Me.ImgList
        Me.CtxMnuListV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuListVNew, Me.CtxMnuListVDelete})
        '
        'CtxMnuListVNew
        '
        Me.CtxMnuListVNew.ImageIndex = 0
        Me.CtxMnuListVNew.Index = 0
        Me.CtxMnuListVNew.OwnerDraw = True
        Me.CtxMnuListVNew.Tag = "NEW"
        Me.CtxMnuListVNew.Text = "Dodaj"
        '
        'CtxMnuListVDelete
        '
        Me.CtxMnuListVDelete.ImageIndex = 1
        Me.CtxMnuListVDelete.Index = 1
        Me.CtxMnuListVDelete.OwnerDraw = True
        Me.CtxMnuListVDelete.Tag = "DELETE"
        Me.CtxMnuListVDelete.Text = "Usuń"
        '
        'frmKluczPodzialowyKosztow
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(656, 419)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKluczPodzialowyKosztow"
        Me.Text = "Klucz podziałowy kosztów"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxSkladniki.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxSkladniki As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents ListVSkladniki As System.Windows.Forms.ListView
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CtxMnuListV As PVContextMenu
    Friend WithEvents ImgList As ImageList
    Friend CtxMnuListVNew As PVContextMenu.CMenuItem
    Friend CtxMnuListVDelete As PVContextMenu.CMenuItem
End Class
