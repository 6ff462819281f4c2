<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSprawa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSprawa))
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuDokumenty = New PVContextMenu()
        Me.CtxMnuDokumentyNew = New PVContextMenu.CMenuItem()
        Me.CtxMnuDokumentyOpen = New PVContextMenu.CMenuItem()
        Me.CtxMnuDokumentySep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuDokumentyDelete = New PVContextMenu.CMenuItem()
        Me.ImgListListV = New System.Windows.Forms.ImageList(Me.components)
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabKorespondencja = New System.Windows.Forms.TabPage()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.TxtKontrahent = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CboStatus = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblTresc = New System.Windows.Forms.Label()
        Me.TxtTresc = New System.Windows.Forms.TextBox()
        Me.LblDataDokumentu = New System.Windows.Forms.Label()
        Me.DtData = New PVDtPicker()
        Me.LblNrDokumentu = New System.Windows.Forms.Label()
        Me.TxtNrSprawy = New System.Windows.Forms.TextBox()
        Me.LblLokalPlatnikWlasciciel = New System.Windows.Forms.Label()
        Me.BtKontrahent = New System.Windows.Forms.Button()
        Me.TabDekretacja = New System.Windows.Forms.TabPage()
        Me.PnlDekretacja = New System.Windows.Forms.Panel()
        Me.GBoxOsoby = New System.Windows.Forms.GroupBox()
        Me.PnlDoListV = New System.Windows.Forms.Panel()
        Me.ListVOsoby = New System.Windows.Forms.ListView()
        Me.CHOsobyNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHOsobyTermin = New System.Windows.Forms.ColumnHeader()
        Me.CHOsobyDekretujacy = New System.Windows.Forms.ColumnHeader()
        Me.CHOsobyTresc = New System.Windows.Forms.ColumnHeader()
        Me.PnlDoToolBar = New System.Windows.Forms.Panel()
        Me.TBarOsoby = New System.Windows.Forms.ToolBar()
        Me.TBarOsobyNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarOsobyOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarOsobySep01 = New System.Windows.Forms.ToolBarButton()
        Me.TBarOsobyDelete = New System.Windows.Forms.ToolBarButton()
        Me.GBoxDekretacja = New System.Windows.Forms.GroupBox()
        Me.ChkZakonczona = New System.Windows.Forms.CheckBox()
        Me.TxtTrescZamkniecia = New System.Windows.Forms.TextBox()
        Me.TxtTrescDekretacji = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PnlForm = New System.Windows.Forms.Panel()
        Me.PnlDokumenty = New System.Windows.Forms.Panel()
        Me.GBoxDokumenty = New System.Windows.Forms.GroupBox()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListVDokumenty = New System.Windows.Forms.ListView()
        Me.CHListVDokumentyLp = New System.Windows.Forms.ColumnHeader()
        Me.CHListVDokumentyNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHListVDokumentyUser = New System.Windows.Forms.ColumnHeader()
        Me.PnlTBar = New System.Windows.Forms.Panel()
        Me.TBarDokumenty = New System.Windows.Forms.ToolBar()
        Me.TBarDokumentyNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarDokumentyOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarDokumentySep01 = New System.Windows.Forms.ToolBarButton()
        Me.TBarDokumentyDelete = New System.Windows.Forms.ToolBarButton()
        Me.PnlTabs = New System.Windows.Forms.Panel()
        Me.CtxMnuOsoby = New PVContextMenu()
        Me.CtxMnuOsobyNew = New PVContextMenu.CMenuItem()
        Me.CtxMnuOsobyOpen = New PVContextMenu.CMenuItem()
        Me.CtxMnuOsobyDelete = New PVContextMenu.CMenuItem()
        Me.CHOsobyZalatwiona = New System.Windows.Forms.ColumnHeader()
        Me.PanelFill.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabKorespondencja.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.TabDekretacja.SuspendLayout()
        Me.PnlDekretacja.SuspendLayout()
        Me.GBoxOsoby.SuspendLayout()
        Me.PnlDoListV.SuspendLayout()
        Me.PnlDoToolBar.SuspendLayout()
        Me.GBoxDekretacja.SuspendLayout()
        Me.PnlForm.SuspendLayout()
        Me.PnlDokumenty.SuspendLayout()
        Me.GBoxDokumenty.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.PnlTabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlForm)
        Me.PanelFill.Size = New System.Drawing.Size(813, 505)
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "Delete16.ico")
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
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabKorespondencja)
        Me.Tab.Controls.Add(Me.TabDekretacja)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(813, 315)
        Me.Tab.TabIndex = 2
        '
        'TabKorespondencja
        '
        Me.TabKorespondencja.Controls.Add(Me.GBoxTop)
        Me.TabKorespondencja.Location = New System.Drawing.Point(4, 25)
        Me.TabKorespondencja.Name = "TabKorespondencja"
        Me.TabKorespondencja.Padding = New System.Windows.Forms.Padding(3)
        Me.TabKorespondencja.Size = New System.Drawing.Size(805, 286)
        Me.TabKorespondencja.TabIndex = 0
        Me.TabKorespondencja.Text = "Ogólne"
        Me.TabKorespondencja.UseVisualStyleBackColor = True
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.TxtKontrahent)
        Me.GBoxTop.Controls.Add(Me.Label5)
        Me.GBoxTop.Controls.Add(Me.CboStatus)
        Me.GBoxTop.Controls.Add(Me.Label1)
        Me.GBoxTop.Controls.Add(Me.TxtNazwa)
        Me.GBoxTop.Controls.Add(Me.LblTresc)
        Me.GBoxTop.Controls.Add(Me.TxtTresc)
        Me.GBoxTop.Controls.Add(Me.LblDataDokumentu)
        Me.GBoxTop.Controls.Add(Me.DtData)
        Me.GBoxTop.Controls.Add(Me.LblNrDokumentu)
        Me.GBoxTop.Controls.Add(Me.TxtNrSprawy)
        Me.GBoxTop.Controls.Add(Me.LblLokalPlatnikWlasciciel)
        Me.GBoxTop.Controls.Add(Me.BtKontrahent)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(3, 3)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(799, 280)
        Me.GBoxTop.TabIndex = 1
        Me.GBoxTop.TabStop = False
        '
        'TxtKontrahent
        '
        Me.TxtKontrahent.Enabled = False
        Me.TxtKontrahent.Location = New System.Drawing.Point(15, 98)
        Me.TxtKontrahent.Name = "TxtKontrahent"
        Me.TxtKontrahent.Size = New System.Drawing.Size(731, 22)
        Me.TxtKontrahent.TabIndex = 67
        Me.TxtKontrahent.Tag = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(602, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 17)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "Status"
        '
        'CboStatus
        '
        Me.CboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatus.FormattingEnabled = True
        Me.CboStatus.Location = New System.Drawing.Point(605, 41)
        Me.CboStatus.Name = "CboStatus"
        Me.CboStatus.Size = New System.Drawing.Size(176, 24)
        Me.CboStatus.TabIndex = 65
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 137)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 17)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Nazwa / tytuł"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(15, 157)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(766, 22)
        Me.TxtNazwa.TabIndex = 58
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'LblTresc
        '
        Me.LblTresc.AutoSize = True
        Me.LblTresc.Location = New System.Drawing.Point(15, 196)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(37, 17)
        Me.LblTresc.TabIndex = 53
        Me.LblTresc.Text = "Opis"
        '
        'TxtTresc
        '
        Me.TxtTresc.AcceptsReturn = True
        Me.TxtTresc.Location = New System.Drawing.Point(15, 217)
        Me.TxtTresc.MaxLength = 255
        Me.TxtTresc.Multiline = True
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(766, 44)
        Me.TxtTresc.TabIndex = 49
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
        Me.DtData.TabIndex = 45
        Me.DtData.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.Location = New System.Drawing.Point(125, 22)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(260, 14)
        Me.LblNrDokumentu.TabIndex = 51
        Me.LblNrDokumentu.Text = "Nr dokumentu"
        '
        'TxtNrSprawy
        '
        Me.TxtNrSprawy.Location = New System.Drawing.Point(128, 41)
        Me.TxtNrSprawy.Name = "TxtNrSprawy"
        Me.TxtNrSprawy.Size = New System.Drawing.Size(459, 22)
        Me.TxtNrSprawy.TabIndex = 46
        Me.TxtNrSprawy.Tag = "DEFAULT"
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
        Me.BtKontrahent.TabIndex = 30
        Me.BtKontrahent.Tag = "LOKAL"
        '
        'TabDekretacja
        '
        Me.TabDekretacja.Controls.Add(Me.PnlDekretacja)
        Me.TabDekretacja.Location = New System.Drawing.Point(4, 25)
        Me.TabDekretacja.Name = "TabDekretacja"
        Me.TabDekretacja.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDekretacja.Size = New System.Drawing.Size(805, 286)
        Me.TabDekretacja.TabIndex = 1
        Me.TabDekretacja.Text = "Dekretacja"
        Me.TabDekretacja.UseVisualStyleBackColor = True
        '
        'PnlDekretacja
        '
        Me.PnlDekretacja.Controls.Add(Me.GBoxOsoby)
        Me.PnlDekretacja.Controls.Add(Me.GBoxDekretacja)
        Me.PnlDekretacja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlDekretacja.Location = New System.Drawing.Point(3, 3)
        Me.PnlDekretacja.Name = "PnlDekretacja"
        Me.PnlDekretacja.Size = New System.Drawing.Size(799, 280)
        Me.PnlDekretacja.TabIndex = 1
        '
        'GBoxOsoby
        '
        Me.GBoxOsoby.Controls.Add(Me.PnlDoListV)
        Me.GBoxOsoby.Controls.Add(Me.PnlDoToolBar)
        Me.GBoxOsoby.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOsoby.Location = New System.Drawing.Point(0, 109)
        Me.GBoxOsoby.Name = "GBoxOsoby"
        Me.GBoxOsoby.Size = New System.Drawing.Size(799, 171)
        Me.GBoxOsoby.TabIndex = 2
        Me.GBoxOsoby.TabStop = False
        Me.GBoxOsoby.Text = "Do"
        '
        'PnlDoListV
        '
        Me.PnlDoListV.Controls.Add(Me.ListVOsoby)
        Me.PnlDoListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlDoListV.Location = New System.Drawing.Point(3, 42)
        Me.PnlDoListV.Name = "PnlDoListV"
        Me.PnlDoListV.Size = New System.Drawing.Size(793, 126)
        Me.PnlDoListV.TabIndex = 1
        '
        'ListVOsoby
        '
        Me.ListVOsoby.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHOsobyNazwa, Me.CHOsobyTermin, Me.CHOsobyDekretujacy, Me.CHOsobyZalatwiona, Me.CHOsobyTresc})
        Me.ListVOsoby.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVOsoby.HideSelection = False
        Me.ListVOsoby.Location = New System.Drawing.Point(0, 0)
        Me.ListVOsoby.MultiSelect = False
        Me.ListVOsoby.Name = "ListVOsoby"
        Me.ListVOsoby.Size = New System.Drawing.Size(793, 126)
        Me.ListVOsoby.TabIndex = 0
        Me.ListVOsoby.UseCompatibleStateImageBehavior = False
        Me.ListVOsoby.View = System.Windows.Forms.View.Details
        '
        'CHOsobyNazwa
        '
        Me.CHOsobyNazwa.Text = "Do"
        Me.CHOsobyNazwa.Width = 190
        '
        'CHOsobyTermin
        '
        Me.CHOsobyTermin.Text = "Termin"
        Me.CHOsobyTermin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHOsobyTermin.Width = 80
        '
        'CHOsobyDekretujacy
        '
        Me.CHOsobyDekretujacy.Text = "Dekretujący"
        Me.CHOsobyDekretujacy.Width = 190
        '
        'CHOsobyTresc
        '
        Me.CHOsobyTresc.Text = "Treść dekretacji / Sposób załatwienia"
        Me.CHOsobyTresc.Width = 250
        '
        'PnlDoToolBar
        '
        Me.PnlDoToolBar.Controls.Add(Me.TBarOsoby)
        Me.PnlDoToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlDoToolBar.Location = New System.Drawing.Point(3, 18)
        Me.PnlDoToolBar.Name = "PnlDoToolBar"
        Me.PnlDoToolBar.Size = New System.Drawing.Size(793, 24)
        Me.PnlDoToolBar.TabIndex = 0
        '
        'TBarOsoby
        '
        Me.TBarOsoby.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarOsoby.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarOsobyNew, Me.TBarOsobyOpen, Me.TBarOsobySep01, Me.TBarOsobyDelete})
        Me.TBarOsoby.Divider = False
        Me.TBarOsoby.DropDownArrows = True
        Me.TBarOsoby.ImageList = Me.ImgListTb
        Me.TBarOsoby.Location = New System.Drawing.Point(0, 0)
        Me.TBarOsoby.Name = "TBarOsoby"
        Me.TBarOsoby.ShowToolTips = True
        Me.TBarOsoby.Size = New System.Drawing.Size(793, 26)
        Me.TBarOsoby.TabIndex = 11
        '
        'TBarOsobyNew
        '
        Me.TBarOsobyNew.ImageIndex = 0
        Me.TBarOsobyNew.Name = "TBarOsobyNew"
        Me.TBarOsobyNew.Tag = "NEWOSOBA"
        '
        'TBarOsobyOpen
        '
        Me.TBarOsobyOpen.ImageIndex = 2
        Me.TBarOsobyOpen.Name = "TBarOsobyOpen"
        Me.TBarOsobyOpen.Tag = "OPENOSOBA"
        '
        'TBarOsobySep01
        '
        Me.TBarOsobySep01.Name = "TBarOsobySep01"
        Me.TBarOsobySep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarOsobyDelete
        '
        Me.TBarOsobyDelete.ImageIndex = 3
        Me.TBarOsobyDelete.Name = "TBarOsobyDelete"
        Me.TBarOsobyDelete.Tag = "DELETEOSOBA"
        '
        'GBoxDekretacja
        '
        Me.GBoxDekretacja.Controls.Add(Me.ChkZakonczona)
        Me.GBoxDekretacja.Controls.Add(Me.TxtTrescZamkniecia)
        Me.GBoxDekretacja.Controls.Add(Me.TxtTrescDekretacji)
        Me.GBoxDekretacja.Controls.Add(Me.Label2)
        Me.GBoxDekretacja.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxDekretacja.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDekretacja.Name = "GBoxDekretacja"
        Me.GBoxDekretacja.Size = New System.Drawing.Size(799, 109)
        Me.GBoxDekretacja.TabIndex = 1
        Me.GBoxDekretacja.TabStop = False
        Me.GBoxDekretacja.Text = "Dekretacja"
        '
        'ChkZakonczona
        '
        Me.ChkZakonczona.AutoSize = True
        Me.ChkZakonczona.Location = New System.Drawing.Point(416, 19)
        Me.ChkZakonczona.Name = "ChkZakonczona"
        Me.ChkZakonczona.Size = New System.Drawing.Size(157, 21)
        Me.ChkZakonczona.TabIndex = 82
        Me.ChkZakonczona.Text = "Sprawa zakończona"
        Me.ChkZakonczona.UseVisualStyleBackColor = True
        '
        'TxtTrescZamkniecia
        '
        Me.TxtTrescZamkniecia.AcceptsReturn = True
        Me.TxtTrescZamkniecia.Enabled = False
        Me.TxtTrescZamkniecia.Location = New System.Drawing.Point(416, 43)
        Me.TxtTrescZamkniecia.MaxLength = 255
        Me.TxtTrescZamkniecia.Multiline = True
        Me.TxtTrescZamkniecia.Name = "TxtTrescZamkniecia"
        Me.TxtTrescZamkniecia.Size = New System.Drawing.Size(377, 42)
        Me.TxtTrescZamkniecia.TabIndex = 71
        '
        'TxtTrescDekretacji
        '
        Me.TxtTrescDekretacji.AcceptsReturn = True
        Me.TxtTrescDekretacji.Location = New System.Drawing.Point(6, 43)
        Me.TxtTrescDekretacji.MaxLength = 255
        Me.TxtTrescDekretacji.Multiline = True
        Me.TxtTrescDekretacji.Name = "TxtTrescDekretacji"
        Me.TxtTrescDekretacji.Size = New System.Drawing.Size(404, 42)
        Me.TxtTrescDekretacji.TabIndex = 63
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 17)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Ogólne wytyczne sposobu postępowania"
        '
        'PnlForm
        '
        Me.PnlForm.Controls.Add(Me.PnlDokumenty)
        Me.PnlForm.Controls.Add(Me.PnlTabs)
        Me.PnlForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlForm.Location = New System.Drawing.Point(0, 0)
        Me.PnlForm.Name = "PnlForm"
        Me.PnlForm.Size = New System.Drawing.Size(813, 505)
        Me.PnlForm.TabIndex = 3
        '
        'PnlDokumenty
        '
        Me.PnlDokumenty.Controls.Add(Me.GBoxDokumenty)
        Me.PnlDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlDokumenty.Location = New System.Drawing.Point(0, 315)
        Me.PnlDokumenty.Name = "PnlDokumenty"
        Me.PnlDokumenty.Size = New System.Drawing.Size(813, 190)
        Me.PnlDokumenty.TabIndex = 2
        '
        'GBoxDokumenty
        '
        Me.GBoxDokumenty.Controls.Add(Me.PnlListV)
        Me.GBoxDokumenty.Controls.Add(Me.PnlTBar)
        Me.GBoxDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDokumenty.Name = "GBoxDokumenty"
        Me.GBoxDokumenty.Size = New System.Drawing.Size(813, 190)
        Me.GBoxDokumenty.TabIndex = 2
        Me.GBoxDokumenty.TabStop = False
        Me.GBoxDokumenty.Text = "Dokumenty"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListVDokumenty)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 48)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(807, 139)
        Me.PnlListV.TabIndex = 1
        '
        'ListVDokumenty
        '
        Me.ListVDokumenty.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVDokumentyLp, Me.CHListVDokumentyNazwa, Me.CHListVDokumentyUser})
        Me.ListVDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVDokumenty.FullRowSelect = True
        Me.ListVDokumenty.HideSelection = False
        Me.ListVDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.ListVDokumenty.MultiSelect = False
        Me.ListVDokumenty.Name = "ListVDokumenty"
        Me.ListVDokumenty.Size = New System.Drawing.Size(807, 139)
        Me.ListVDokumenty.TabIndex = 11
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
        'CHListVDokumentyUser
        '
        Me.CHListVDokumentyUser.Text = "Użytkownik"
        Me.CHListVDokumentyUser.Width = 200
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBarDokumenty)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(3, 18)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Size = New System.Drawing.Size(807, 30)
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
        Me.TBarDokumenty.Size = New System.Drawing.Size(807, 26)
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
        'PnlTabs
        '
        Me.PnlTabs.Controls.Add(Me.Tab)
        Me.PnlTabs.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTabs.Location = New System.Drawing.Point(0, 0)
        Me.PnlTabs.Name = "PnlTabs"
        Me.PnlTabs.Size = New System.Drawing.Size(813, 315)
        Me.PnlTabs.TabIndex = 0
        '
        'CtxMnuOsoby
        '
        Me.CtxMnuOsoby.ImageList = Me.ImgListTb
        Me.CtxMnuOsoby.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuOsobyNew, Me.CtxMnuOsobyOpen, Me.CtxMnuOsobyDelete})
        '
        'CtxMnuOsobyNew
        '
        Me.CtxMnuOsobyNew.ImageIndex = 0
        Me.CtxMnuOsobyNew.Index = 0
        Me.CtxMnuOsobyNew.OwnerDraw = True
        Me.CtxMnuOsobyNew.Tag = "NEWOSOBA"
        Me.CtxMnuOsobyNew.Text = "Dodaj ..."
        '
        'CtxMnuOsobyOpen
        '
        Me.CtxMnuOsobyOpen.ImageIndex = 2
        Me.CtxMnuOsobyOpen.Index = 1
        Me.CtxMnuOsobyOpen.OwnerDraw = True
        Me.CtxMnuOsobyOpen.Tag = "OPENOSOBA"
        Me.CtxMnuOsobyOpen.Text = "Edycja"
        '
        'CtxMnuOsobyDelete
        '
        Me.CtxMnuOsobyDelete.ImageIndex = 3
        Me.CtxMnuOsobyDelete.Index = 2
        Me.CtxMnuOsobyDelete.OwnerDraw = True
        Me.CtxMnuOsobyDelete.Tag = "DELETEOSOBA"
        Me.CtxMnuOsobyDelete.Text = "Usuń"
        '
        'CHOsobyZalatwiona
        '
        Me.CHOsobyZalatwiona.Text = "Zał."
        Me.CHOsobyZalatwiona.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHOsobyZalatwiona.Width = 50
        '
        'frmSprawa
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(813, 542)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSprawa"
        Me.Text = "Sprawa"
        Me.PanelFill.ResumeLayout(False)
        Me.Tab.ResumeLayout(False)
        Me.TabKorespondencja.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.TabDekretacja.ResumeLayout(False)
        Me.PnlDekretacja.ResumeLayout(False)
        Me.GBoxOsoby.ResumeLayout(False)
        Me.PnlDoListV.ResumeLayout(False)
        Me.PnlDoToolBar.ResumeLayout(False)
        Me.PnlDoToolBar.PerformLayout()
        Me.GBoxDekretacja.ResumeLayout(False)
        Me.GBoxDekretacja.PerformLayout()
        Me.PnlForm.ResumeLayout(False)
        Me.PnlDokumenty.ResumeLayout(False)
        Me.GBoxDokumenty.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.PnlTabs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents TBarDokumenty As ToolBar
    Friend WithEvents TBarDokumentyNew As ToolBarButton
    Friend WithEvents TBarDokumentyOpen As ToolBarButton
    Friend WithEvents TBarDokumentySep01 As ToolBarButton
    Friend WithEvents TBarDokumentyDelete As ToolBarButton
    Friend WithEvents CtxMnuDokumenty As PVContextMenu
    Friend CtxMnuDokumentyNew As PVContextMenu.CMenuItem
    Friend CtxMnuDokumentyOpen As PVContextMenu.CMenuItem
    Friend CtxMnuDokumentySep01 As PVContextMenu.CMenuItem
    Friend CtxMnuDokumentyDelete As PVContextMenu.CMenuItem
    Friend WithEvents ImgListListV As ImageList
    Friend WithEvents Tab As TabControl
    Friend WithEvents TabKorespondencja As TabPage
    Friend WithEvents TabDekretacja As TabPage
    Friend WithEvents GBoxTop As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents CboStatus As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents LblTresc As Label
    Friend WithEvents TxtTresc As TextBox
    Friend WithEvents LblDataDokumentu As Label
    Friend WithEvents DtData As PVDtPicker
    Friend WithEvents LblNrDokumentu As Label
    Friend WithEvents TxtNrSprawy As TextBox
    Friend WithEvents LblLokalPlatnikWlasciciel As Label
    Friend WithEvents BtKontrahent As Button
    Friend WithEvents PnlDekretacja As Panel
    Friend WithEvents GBoxDekretacja As GroupBox
    Friend WithEvents TxtTrescDekretacji As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents PnlForm As Panel
    Friend WithEvents PnlTabs As Panel
    Friend WithEvents PnlDokumenty As Panel
    Friend WithEvents GBoxDokumenty As GroupBox
    Friend WithEvents PnlListV As Panel
    Friend WithEvents ListVDokumenty As ListView
    Friend WithEvents CHListVDokumentyLp As ColumnHeader
    Friend WithEvents CHListVDokumentyNazwa As ColumnHeader
    Friend WithEvents PnlTBar As Panel
    Friend WithEvents TxtTrescZamkniecia As TextBox
    Friend WithEvents TxtKontrahent As TextBox
    Friend WithEvents CHListVDokumentyUser As ColumnHeader
    Friend WithEvents ChkZakonczona As CheckBox
    Friend WithEvents GBoxOsoby As GroupBox
    Friend WithEvents PnlDoToolBar As Panel
    Friend WithEvents PnlDoListV As Panel
    Friend WithEvents TBarOsoby As ToolBar
    Friend WithEvents TBarOsobyNew As ToolBarButton
    Friend WithEvents ListVOsoby As ListView
    Friend WithEvents CHOsobyNazwa As ColumnHeader
    Friend WithEvents TBarOsobyOpen As ToolBarButton
    Friend WithEvents TBarOsobySep01 As ToolBarButton
    Friend WithEvents TBarOsobyDelete As ToolBarButton
    Friend WithEvents CHOsobyTresc As ColumnHeader
    Friend WithEvents CtxMnuOsoby As PVContextMenu
    Friend CtxMnuOsobyNew As PVContextMenu.CMenuItem
    Friend CtxMnuOsobyOpen As PVContextMenu.CMenuItem
    Friend CtxMnuOsobyDelete As PVContextMenu.CMenuItem
    Friend WithEvents CHOsobyDekretujacy As ColumnHeader
    Friend WithEvents CHOsobyTermin As ColumnHeader
    Friend WithEvents CHOsobyZalatwiona As ColumnHeader
End Class
