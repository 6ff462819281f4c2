<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmUmowa
    Inherits torlerel.frmBaseDbItem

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUmowa))
        Me.PnlForm = New System.Windows.Forms.Panel()
        Me.PnlDokumenty = New System.Windows.Forms.Panel()
        Me.GBoxDokumenty = New System.Windows.Forms.GroupBox()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListVDokumenty = New System.Windows.Forms.ListView()
        Me.CHListVDokumentyLp = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHListVDokumentyNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PnlTBar = New System.Windows.Forms.Panel()
        Me.TBarDokumenty = New System.Windows.Forms.ToolBar()
        Me.TBarDokumentyNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarDokumentyOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarDokumentySep01 = New System.Windows.Forms.ToolBarButton()
        Me.TBarDokumentyDelete = New System.Windows.Forms.ToolBarButton()
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.LblDataUmowy = New System.Windows.Forms.Label()
        Me.DtDataUmowy = New PVDtPicker()
        Me.TxtKontrahent = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblTresc = New System.Windows.Forms.Label()
        Me.TxtTresc = New System.Windows.Forms.TextBox()
        Me.LblDataDokumentu = New System.Windows.Forms.Label()
        Me.DtData = New PVDtPicker()
        Me.LblNrDokumentu = New System.Windows.Forms.Label()
        Me.TxtNrUmowy = New System.Windows.Forms.TextBox()
        Me.LblLokalPlatnikWlasciciel = New System.Windows.Forms.Label()
        Me.BtKontrahent = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuDokumenty = New PVContextMenu()
        Me.CtxMnuDokumentyNew = New PVContextMenu.CMenuItem()
        Me.CtxMnuDokumentyOpen = New PVContextMenu.CMenuItem()
        Me.CtxMnuDokumentySep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuDokumentyDelete = New PVContextMenu.CMenuItem()
        Me.ImgListListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.PnlForm.SuspendLayout()
        Me.PnlDokumenty.SuspendLayout()
        Me.GBoxDokumenty.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlForm)
        Me.PanelFill.Size = New System.Drawing.Size(799, 473)
        '
        'PnlForm
        '
        Me.PnlForm.Controls.Add(Me.PnlDokumenty)
        Me.PnlForm.Controls.Add(Me.PnlTop)
        Me.PnlForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlForm.Location = New System.Drawing.Point(0, 0)
        Me.PnlForm.Name = "PnlForm"
        Me.PnlForm.Size = New System.Drawing.Size(799, 473)
        Me.PnlForm.TabIndex = 0
        '
        'PnlDokumenty
        '
        Me.PnlDokumenty.Controls.Add(Me.GBoxDokumenty)
        Me.PnlDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlDokumenty.Location = New System.Drawing.Point(0, 234)
        Me.PnlDokumenty.Name = "PnlDokumenty"
        Me.PnlDokumenty.Size = New System.Drawing.Size(799, 239)
        Me.PnlDokumenty.TabIndex = 1
        '
        'GBoxDokumenty
        '
        Me.GBoxDokumenty.Controls.Add(Me.PnlListV)
        Me.GBoxDokumenty.Controls.Add(Me.PnlTBar)
        Me.GBoxDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDokumenty.Name = "GBoxDokumenty"
        Me.GBoxDokumenty.Size = New System.Drawing.Size(799, 239)
        Me.GBoxDokumenty.TabIndex = 3
        Me.GBoxDokumenty.TabStop = False
        Me.GBoxDokumenty.Text = "Dokumenty"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListVDokumenty)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 48)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(793, 188)
        Me.PnlListV.TabIndex = 1
        '
        'ListVDokumenty
        '
        Me.ListVDokumenty.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVDokumentyLp, Me.CHListVDokumentyNazwa})
        Me.ListVDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVDokumenty.FullRowSelect = True
        Me.ListVDokumenty.HideSelection = False
        Me.ListVDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.ListVDokumenty.MultiSelect = False
        Me.ListVDokumenty.Name = "ListVDokumenty"
        Me.ListVDokumenty.Size = New System.Drawing.Size(793, 188)
        Me.ListVDokumenty.TabIndex = 7
        Me.ListVDokumenty.UseCompatibleStateImageBehavior = False
        Me.ListVDokumenty.View = System.Windows.Forms.View.Details
        '
        'CHListVDokumentyLp
        '
        Me.CHListVDokumentyLp.Text = "Lp"
        Me.CHListVDokumentyLp.Width = 40
        '
        'CHListVDokumentyNazwa
        '
        Me.CHListVDokumentyNazwa.Text = "Nazwa dokumentu"
        Me.CHListVDokumentyNazwa.Width = 330
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBarDokumenty)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(3, 18)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Size = New System.Drawing.Size(793, 30)
        Me.PnlTBar.TabIndex = 0
        '
        'TBarDokumenty
        '
        Me.TBarDokumenty.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarDokumenty.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarDokumentyNew, Me.TBarDokumentyOpen, Me.TBarDokumentySep01, Me.TBarDokumentyDelete})
        Me.TBarDokumenty.Divider = False
        Me.TBarDokumenty.DropDownArrows = True
        Me.TBarDokumenty.ImageList = Me.ImgListTb
        Me.TBarDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.TBarDokumenty.Name = "TBarDokumenty"
        Me.TBarDokumenty.ShowToolTips = True
        Me.TBarDokumenty.Size = New System.Drawing.Size(793, 26)
        Me.TBarDokumenty.TabIndex = 10
        '
        'TBarDokumentyNew
        '
        Me.TBarDokumentyNew.ImageIndex = 0
        Me.TBarDokumentyNew.Name = "TBarDokumentyNew"
        Me.TBarDokumentyNew.Tag = "NEWDOKUMENT"
        Me.TBarDokumentyNew.ToolTipText = "Nowy"
        '
        'TBarDokumentyOpen
        '
        Me.TBarDokumentyOpen.ImageIndex = 2
        Me.TBarDokumentyOpen.Name = "TBarDokumentyOpen"
        Me.TBarDokumentyOpen.Tag = "OPENDOKUMENT"
        Me.TBarDokumentyOpen.ToolTipText = "Otwórz"
        '
        'TBarDokumentySep01
        '
        Me.TBarDokumentySep01.Name = "TBarDokumentySep01"
        Me.TBarDokumentySep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarDokumentyDelete
        '
        Me.TBarDokumentyDelete.ImageIndex = 3
        Me.TBarDokumentyDelete.Name = "TBarDokumentyDelete"
        Me.TBarDokumentyDelete.Tag = "DELETEDOKUMENT"
        '
        'ImgListTb
        '
        Me.ImgListTb.ImageStream = CType(resources.GetObject("ImgListTb.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTb.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTb.Images.SetKeyName(0, "")
        Me.ImgListTb.Images.SetKeyName(1, "")
        Me.ImgListTb.Images.SetKeyName(2, "")
        Me.ImgListTb.Images.SetKeyName(3, "")
        Me.ImgListTb.Images.SetKeyName(4, "")
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(799, 234)
        Me.PnlTop.TabIndex = 0
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.LblDataUmowy)
        Me.GBoxTop.Controls.Add(Me.DtDataUmowy)
        Me.GBoxTop.Controls.Add(Me.TxtKontrahent)
        Me.GBoxTop.Controls.Add(Me.Label1)
        Me.GBoxTop.Controls.Add(Me.TxtNazwa)
        Me.GBoxTop.Controls.Add(Me.LblTresc)
        Me.GBoxTop.Controls.Add(Me.TxtTresc)
        Me.GBoxTop.Controls.Add(Me.LblDataDokumentu)
        Me.GBoxTop.Controls.Add(Me.DtData)
        Me.GBoxTop.Controls.Add(Me.LblNrDokumentu)
        Me.GBoxTop.Controls.Add(Me.TxtNrUmowy)
        Me.GBoxTop.Controls.Add(Me.LblLokalPlatnikWlasciciel)
        Me.GBoxTop.Controls.Add(Me.BtKontrahent)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(799, 234)
        Me.GBoxTop.TabIndex = 2
        Me.GBoxTop.TabStop = False
        '
        'LblDataUmowy
        '
        Me.LblDataUmowy.AutoSize = True
        Me.LblDataUmowy.Location = New System.Drawing.Point(130, 21)
        Me.LblDataUmowy.Name = "LblDataUmowy"
        Me.LblDataUmowy.Size = New System.Drawing.Size(85, 17)
        Me.LblDataUmowy.TabIndex = 69
        Me.LblDataUmowy.Text = "Data umowy"
        '
        'DtDataUmowy
        '
        Me.DtDataUmowy.CustomFormat = "yyyy-MM-dd"
        Me.DtDataUmowy.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataUmowy.Location = New System.Drawing.Point(130, 41)
        Me.DtDataUmowy.Name = "DtDataUmowy"
        Me.DtDataUmowy.Size = New System.Drawing.Size(100, 22)
        Me.DtDataUmowy.TabIndex = 1
        Me.DtDataUmowy.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'TxtKontrahent
        '
        Me.TxtKontrahent.Enabled = False
        Me.TxtKontrahent.Location = New System.Drawing.Point(15, 98)
        Me.TxtKontrahent.Name = "TxtKontrahent"
        Me.TxtKontrahent.Size = New System.Drawing.Size(731, 22)
        Me.TxtKontrahent.TabIndex = 4
        Me.TxtKontrahent.Tag = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(449, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 17)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Nazwa / tytuł"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(452, 41)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(329, 22)
        Me.TxtNazwa.TabIndex = 3
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'LblTresc
        '
        Me.LblTresc.AutoSize = True
        Me.LblTresc.Location = New System.Drawing.Point(15, 137)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(37, 17)
        Me.LblTresc.TabIndex = 53
        Me.LblTresc.Text = "Opis"
        '
        'TxtTresc
        '
        Me.TxtTresc.AcceptsReturn = True
        Me.TxtTresc.Location = New System.Drawing.Point(15, 158)
        Me.TxtTresc.MaxLength = 255
        Me.TxtTresc.Multiline = True
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(766, 44)
        Me.TxtTresc.TabIndex = 6
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.AutoSize = True
        Me.LblDataDokumentu.Location = New System.Drawing.Point(15, 21)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(77, 17)
        Me.LblDataDokumentu.TabIndex = 52
        Me.LblDataDokumentu.Text = "Data wpisu"
        '
        'DtData
        '
        Me.DtData.CustomFormat = "yyyy-MM-dd"
        Me.DtData.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtData.Location = New System.Drawing.Point(15, 41)
        Me.DtData.Name = "DtData"
        Me.DtData.Size = New System.Drawing.Size(100, 22)
        Me.DtData.TabIndex = 0
        Me.DtData.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.AutoSize = True
        Me.LblNrDokumentu.Location = New System.Drawing.Point(245, 21)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(70, 17)
        Me.LblNrDokumentu.TabIndex = 51
        Me.LblNrDokumentu.Text = "Nr umowy"
        '
        'TxtNrUmowy
        '
        Me.TxtNrUmowy.Location = New System.Drawing.Point(248, 41)
        Me.TxtNrUmowy.MaxLength = 50
        Me.TxtNrUmowy.Name = "TxtNrUmowy"
        Me.TxtNrUmowy.Size = New System.Drawing.Size(187, 22)
        Me.TxtNrUmowy.TabIndex = 2
        Me.TxtNrUmowy.Tag = "DEFAULT"
        '
        'LblLokalPlatnikWlasciciel
        '
        Me.LblLokalPlatnikWlasciciel.Location = New System.Drawing.Point(15, 81)
        Me.LblLokalPlatnikWlasciciel.Name = "LblLokalPlatnikWlasciciel"
        Me.LblLokalPlatnikWlasciciel.Size = New System.Drawing.Size(226, 14)
        Me.LblLokalPlatnikWlasciciel.TabIndex = 31
        Me.LblLokalPlatnikWlasciciel.Text = "Kontrahent"
        '
        'BtKontrahent
        '
        Me.BtKontrahent.ImageIndex = 0
        Me.BtKontrahent.ImageList = Me.ImgListBt
        Me.BtKontrahent.Location = New System.Drawing.Point(752, 96)
        Me.BtKontrahent.Name = "BtKontrahent"
        Me.BtKontrahent.Size = New System.Drawing.Size(29, 26)
        Me.BtKontrahent.TabIndex = 5
        Me.BtKontrahent.Tag = "LOKAL"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "Delete16.ico")
        '
        'CtxMnuDokumenty
        '
        Me.CtxMnuDokumenty.ImageList = Me.ImgListTb
        Me.CtxMnuDokumenty.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuDokumentyNew, Me.CtxMnuDokumentyOpen, Me.CtxMnuDokumentySep01, Me.CtxMnuDokumentyDelete})
        '
        'CtxMnuDokumentyNew
        '
        Me.CtxMnuDokumentyNew.ImageIndex = 0
        Me.CtxMnuDokumentyNew.Index = 0
        Me.CtxMnuDokumentyNew.OwnerDraw = True
        Me.CtxMnuDokumentyNew.Tag = "NEWDOKUMENT"
        Me.CtxMnuDokumentyNew.Text = "Dodaj"
        '
        'CtxMnuDokumentyOpen
        '
        Me.CtxMnuDokumentyOpen.ImageIndex = 2
        Me.CtxMnuDokumentyOpen.Index = 1
        Me.CtxMnuDokumentyOpen.OwnerDraw = True
        Me.CtxMnuDokumentyOpen.Tag = "OPENDOKUMENT"
        Me.CtxMnuDokumentyOpen.Text = "Edycja"
        '
        'CtxMnuDokumentySep01
        '
        Me.CtxMnuDokumentySep01.Index = 2
        Me.CtxMnuDokumentySep01.Tag = ""
        Me.CtxMnuDokumentySep01.Text = "-"
        '
        'CtxMnuDokumentyDelete
        '
        Me.CtxMnuDokumentyDelete.ImageIndex = 3
        Me.CtxMnuDokumentyDelete.Index = 3
        Me.CtxMnuDokumentyDelete.OwnerDraw = True
        Me.CtxMnuDokumentyDelete.Tag = "DELETEDOKUMENT"
        Me.CtxMnuDokumentyDelete.Text = "Usuń"
        '
        'ImgListListV
        '
        Me.ImgListListV.ImageStream = CType(resources.GetObject("ImgListListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListListV.Images.SetKeyName(0, "")
        '
        'frmUmowa
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(799, 510)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUmowa"
        Me.Text = "Umowa"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlForm.ResumeLayout(False)
        Me.PnlDokumenty.ResumeLayout(False)
        Me.GBoxDokumenty.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlForm As System.Windows.Forms.Panel
    Friend WithEvents PnlDokumenty As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuDokumenty As torlerel.PVContextMenu
    Friend CtxMnuDokumentyNew As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDokumentyOpen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDokumentySep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuDokumentyDelete As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents ImgListListV As System.Windows.Forms.ImageList
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents TxtKontrahent As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblTresc As System.Windows.Forms.Label
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents DtData As torlerel.PVDtPicker
    Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
    Friend WithEvents TxtNrUmowy As System.Windows.Forms.TextBox
    Friend WithEvents LblLokalPlatnikWlasciciel As System.Windows.Forms.Label
    Friend WithEvents BtKontrahent As System.Windows.Forms.Button
    Friend WithEvents GBoxDokumenty As System.Windows.Forms.GroupBox
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents ListVDokumenty As System.Windows.Forms.ListView
    Friend WithEvents CHListVDokumentyLp As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVDokumentyNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents TBarDokumenty As System.Windows.Forms.ToolBar
    Friend WithEvents TBarDokumentyNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarDokumentyOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarDokumentySep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarDokumentyDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents LblDataUmowy As System.Windows.Forms.Label
    Friend WithEvents DtDataUmowy As torlerel.PVDtPicker
End Class
