<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTypDokumentuKasowego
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTypDokumentuKasowego))
      Me.GBox = New System.Windows.Forms.GroupBox()
      Me.LblSort = New System.Windows.Forms.Label()
      Me.TxtSort = New System.Windows.Forms.TextBox()
      Me.LblSymbol = New System.Windows.Forms.Label()
      Me.TxtSymbol = New System.Windows.Forms.TextBox()
      Me.LblKpw = New System.Windows.Forms.Label()
      Me.CboKpw = New System.Windows.Forms.ComboBox()
      Me.LblNazwa = New System.Windows.Forms.Label()
      Me.TxtNazwa = New System.Windows.Forms.TextBox()
      Me.ListV = New System.Windows.Forms.ListView()
      Me.CHNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.CHTresc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.CHKontoOd = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.CHKontoDo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.CtxMnuListV = New torlerel.PVContextMenu()
      Me.ImgListCtx = New System.Windows.Forms.ImageList(Me.components)
      Me.CtxMnuListVNew = New torlerel.PVContextMenu.CMenuItem()
      Me.CtxMnuListVOpen = New torlerel.PVContextMenu.CMenuItem()
      Me.CtxMnuListVSep01 = New torlerel.PVContextMenu.CMenuItem()
      Me.CtxMnuListVDelete = New torlerel.PVContextMenu.CMenuItem()
      Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
      Me.Label1 = New System.Windows.Forms.Label()
      Me.PanelFill.SuspendLayout()
      Me.GBox.SuspendLayout()
      Me.SuspendLayout()
      '
      'PanelFill
      '
      Me.PanelFill.Controls.Add(Me.GBox)
      Me.PanelFill.Size = New System.Drawing.Size(538, 383)
      '
      'GBox
      '
      Me.GBox.Controls.Add(Me.LblSort)
      Me.GBox.Controls.Add(Me.TxtSort)
      Me.GBox.Controls.Add(Me.LblSymbol)
      Me.GBox.Controls.Add(Me.TxtSymbol)
      Me.GBox.Controls.Add(Me.LblKpw)
      Me.GBox.Controls.Add(Me.CboKpw)
      Me.GBox.Controls.Add(Me.LblNazwa)
      Me.GBox.Controls.Add(Me.TxtNazwa)
      Me.GBox.Controls.Add(Me.ListV)
      Me.GBox.Controls.Add(Me.Label1)
      Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
      Me.GBox.Location = New System.Drawing.Point(0, 0)
      Me.GBox.Name = "GBox"
      Me.GBox.Size = New System.Drawing.Size(538, 383)
      Me.GBox.TabIndex = 0
      Me.GBox.TabStop = False
      '
      'LblSort
      '
      Me.LblSort.Location = New System.Drawing.Point(443, 17)
      Me.LblSort.Name = "LblSort"
      Me.LblSort.Size = New System.Drawing.Size(74, 16)
      Me.LblSort.TabIndex = 28
      Me.LblSort.Text = "Kolejność"
      '
      'TxtSort
      '
      Me.TxtSort.Location = New System.Drawing.Point(446, 37)
      Me.TxtSort.MaxLength = 4
      Me.TxtSort.Name = "TxtSort"
      Me.TxtSort.Size = New System.Drawing.Size(80, 22)
      Me.TxtSort.TabIndex = 3
      Me.TxtSort.Tag = "2"
      '
      'LblSymbol
      '
      Me.LblSymbol.Location = New System.Drawing.Point(96, 17)
      Me.LblSymbol.Name = "LblSymbol"
      Me.LblSymbol.Size = New System.Drawing.Size(72, 16)
      Me.LblSymbol.TabIndex = 26
      Me.LblSymbol.Text = "Symbol"
      '
      'TxtSymbol
      '
      Me.TxtSymbol.Location = New System.Drawing.Point(99, 37)
      Me.TxtSymbol.MaxLength = 4
      Me.TxtSymbol.Name = "TxtSymbol"
      Me.TxtSymbol.Size = New System.Drawing.Size(69, 22)
      Me.TxtSymbol.TabIndex = 1
      Me.TxtSymbol.Tag = "DEFAULT"
      '
      'LblKpw
      '
      Me.LblKpw.Location = New System.Drawing.Point(11, 18)
      Me.LblKpw.Name = "LblKpw"
      Me.LblKpw.Size = New System.Drawing.Size(82, 16)
      Me.LblKpw.TabIndex = 25
      Me.LblKpw.Text = "Rodzaj"
      '
      'CboKpw
      '
      Me.CboKpw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.CboKpw.Location = New System.Drawing.Point(10, 37)
      Me.CboKpw.Name = "CboKpw"
      Me.CboKpw.Size = New System.Drawing.Size(82, 24)
      Me.CboKpw.TabIndex = 0
      '
      'LblNazwa
      '
      Me.LblNazwa.Location = New System.Drawing.Point(171, 17)
      Me.LblNazwa.Name = "LblNazwa"
      Me.LblNazwa.Size = New System.Drawing.Size(126, 16)
      Me.LblNazwa.TabIndex = 24
      Me.LblNazwa.Text = "Nazwa"
      '
      'TxtNazwa
      '
      Me.TxtNazwa.Location = New System.Drawing.Point(174, 37)
      Me.TxtNazwa.MaxLength = 200
      Me.TxtNazwa.Name = "TxtNazwa"
      Me.TxtNazwa.Size = New System.Drawing.Size(263, 22)
      Me.TxtNazwa.TabIndex = 2
      Me.TxtNazwa.Tag = ""
      '
      'ListV
      '
      Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHTresc, Me.CHKontoOd, Me.CHKontoDo})
      Me.ListV.ContextMenu = Me.CtxMnuListV
      Me.ListV.FullRowSelect = True
      Me.ListV.Location = New System.Drawing.Point(10, 94)
      Me.ListV.MultiSelect = False
      Me.ListV.Name = "ListV"
      Me.ListV.Size = New System.Drawing.Size(516, 274)
      Me.ListV.SmallImageList = Me.ImgListV
      Me.ListV.TabIndex = 4
      Me.ListV.UseCompatibleStateImageBehavior = False
      Me.ListV.View = System.Windows.Forms.View.Details
      '
      'CHNazwa
      '
      Me.CHNazwa.Text = "Nazwa"
      Me.CHNazwa.Width = 150
      '
      'CHTresc
      '
      Me.CHTresc.Text = "Tresc"
      Me.CHTresc.Width = 150
      '
      'CHKontoOd
      '
      Me.CHKontoOd.Text = "Konto"
      Me.CHKontoOd.Width = 80
      '
      'CHKontoDo
      '
      Me.CHKontoDo.Text = "Konto"
      Me.CHKontoDo.Width = 80
      '
      'CtxMnuListV
      '
      Me.CtxMnuListV.ImageList = Me.ImgListCtx
      Me.CtxMnuListV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuListVNew, Me.CtxMnuListVOpen, Me.CtxMnuListVSep01, Me.CtxMnuListVDelete})
      '
      'ImgListCtx
      '
      Me.ImgListCtx.ImageStream = CType(resources.GetObject("ImgListCtx.ImageStream"), System.Windows.Forms.ImageListStreamer)
      Me.ImgListCtx.TransparentColor = System.Drawing.Color.Transparent
      Me.ImgListCtx.Images.SetKeyName(0, "")
      Me.ImgListCtx.Images.SetKeyName(1, "")
      Me.ImgListCtx.Images.SetKeyName(2, "")
      '
      'CtxMnuListVNew
      '
      Me.CtxMnuListVNew.ImageIndex = 0
      Me.CtxMnuListVNew.Index = 0
      Me.CtxMnuListVNew.OwnerDraw = True
      Me.CtxMnuListVNew.Tag = "NEW"
      Me.CtxMnuListVNew.Text = "Dodaj ..."
      '
      'CtxMnuListVOpen
      '
      Me.CtxMnuListVOpen.ImageIndex = 1
      Me.CtxMnuListVOpen.Index = 1
      Me.CtxMnuListVOpen.OwnerDraw = True
      Me.CtxMnuListVOpen.Tag = "OPEN"
      Me.CtxMnuListVOpen.Text = "Edycja ..."
      '
      'CtxMnuListVSep01
      '
      Me.CtxMnuListVSep01.Index = 2
      Me.CtxMnuListVSep01.Tag = ""
      Me.CtxMnuListVSep01.Text = "-"
      '
      'CtxMnuListVDelete
      '
      Me.CtxMnuListVDelete.ImageIndex = 2
      Me.CtxMnuListVDelete.Index = 3
      Me.CtxMnuListVDelete.OwnerDraw = True
      Me.CtxMnuListVDelete.Tag = "DELETE"
      Me.CtxMnuListVDelete.Text = "Usuń ..."
      '
      'ImgListV
      '
      Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
      Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
      Me.ImgListV.Images.SetKeyName(0, "CRDFLE13.ICO")
      '
      'Label1
      '
      Me.Label1.Location = New System.Drawing.Point(12, 75)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(171, 16)
      Me.Label1.TabIndex = 6
      Me.Label1.Text = "Wzorce księgowań"
      '
      'frmTypDokumentuKasowego
      '
      Me.ClientSize = New System.Drawing.Size(538, 420)
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.Name = "frmTypDokumentuKasowego"
      Me.Text = "Rodzaj dokumentu kasowego"
      Me.PanelFill.ResumeLayout(False)
      Me.GBox.ResumeLayout(False)
      Me.GBox.PerformLayout()
      Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GBox As System.Windows.Forms.GroupBox
  Friend WithEvents ImgListCtx As System.Windows.Forms.ImageList
  Friend WithEvents CtxMnuListV As PVContextMenu
  Friend CtxMnuListVNew As PVContextMenu.CMenuItem
  Friend CtxMnuListVOpen As PVContextMenu.CMenuItem
  Friend CtxMnuListVSep01 As PVContextMenu.CMenuItem
  Friend CtxMnuListVDelete As PVContextMenu.CMenuItem
  Friend WithEvents ImgListV As System.Windows.Forms.ImageList
  Friend WithEvents ListV As System.Windows.Forms.ListView
  Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHTresc As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHKontoOd As System.Windows.Forms.ColumnHeader
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents LblSort As Label
  Friend WithEvents TxtSort As TextBox
  Friend WithEvents LblSymbol As Label
  Friend WithEvents TxtSymbol As TextBox
  Friend WithEvents LblKpw As Label
  Friend WithEvents CboKpw As ComboBox
  Friend WithEvents LblNazwa As Label
  Friend WithEvents TxtNazwa As TextBox
  Friend WithEvents CHKontoDo As ColumnHeader
End Class
