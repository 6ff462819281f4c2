<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmRaportKasowy : Inherits frmBaseDbItem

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRaportKasowy))
        Me.PnlBottom = New System.Windows.Forms.Panel
        Me.LblWrRazem = New System.Windows.Forms.Label
        Me.TxtWrRozchod = New System.Windows.Forms.TextBox
        Me.TxtWrPrzychod = New System.Windows.Forms.TextBox
        Me.PnlTop = New System.Windows.Forms.Panel
        Me.GBoxRaport = New System.Windows.Forms.GroupBox
        Me.LblWrK = New System.Windows.Forms.Label
        Me.TxtWrK = New System.Windows.Forms.TextBox
        Me.LblDataDo = New System.Windows.Forms.Label
        Me.LblDataOd = New System.Windows.Forms.Label
        Me.LblWrP = New System.Windows.Forms.Label
        Me.TxtWrP = New System.Windows.Forms.TextBox
        Me.DtDataDo = New torlerel.PVDtPicker
        Me.DtDataOd = New torlerel.PVDtPicker
        Me.LblKasa = New System.Windows.Forms.Label
        Me.CboKasa = New System.Windows.Forms.ComboBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.PnlFill = New System.Windows.Forms.Panel
        Me.GBoxDokumenty = New System.Windows.Forms.GroupBox
        Me.PnlListV = New System.Windows.Forms.Panel
        Me.ListVDokumenty = New System.Windows.Forms.ListView
        Me.CHDokumentyNrDokumentu = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHDataDokumentu = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHKontrahent = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHPrzychod = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHRozchod = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTBar = New System.Windows.Forms.Panel
        Me.TBarDokumenty = New System.Windows.Forms.ToolBar
        Me.TBarBtDokumentyNewDefKp = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDokumentyNew = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDokumentyOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDokumentySep02 = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDokumentyDelete = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDokumentyPrint = New System.Windows.Forms.ToolBarButton
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ILstCtxV = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxLstV = New torlerel.PVContextMenu
        Me.CtxLstVNew = New torlerel.PVContextMenu.CMenuItem
        Me.CtxLstVOpen = New torlerel.PVContextMenu.CMenuItem
        Me.CtxLstVSep01 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxLstVDelete = New torlerel.PVContextMenu.CMenuItem
        Me.CtxListVSep02 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxListVPrint = New torlerel.PVContextMenu.CMenuItem
        Me.CtxListVSep03 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxListVRozrach = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuNew = New torlerel.PVContextMenu
        Me.PanelFill.SuspendLayout()
        Me.PnlBottom.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxRaport.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxDokumenty.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Controls.Add(Me.PnlBottom)
        Me.PanelFill.Size = New System.Drawing.Size(733, 460)
        '
        'PnlBottom
        '
        Me.PnlBottom.Controls.Add(Me.LblWrRazem)
        Me.PnlBottom.Controls.Add(Me.TxtWrRozchod)
        Me.PnlBottom.Controls.Add(Me.TxtWrPrzychod)
        Me.PnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlBottom.Location = New System.Drawing.Point(0, 432)
        Me.PnlBottom.Name = "PnlBottom"
        Me.PnlBottom.Size = New System.Drawing.Size(733, 28)
        Me.PnlBottom.TabIndex = 0
        '
        'LblWrRazem
        '
        Me.LblWrRazem.Location = New System.Drawing.Point(303, 6)
        Me.LblWrRazem.Name = "LblWrRazem"
        Me.LblWrRazem.Size = New System.Drawing.Size(119, 16)
        Me.LblWrRazem.TabIndex = 15
        Me.LblWrRazem.Text = "Razem:"
        Me.LblWrRazem.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWrRozchod
        '
        Me.TxtWrRozchod.Enabled = False
        Me.TxtWrRozchod.Location = New System.Drawing.Point(557, 3)
        Me.TxtWrRozchod.MaxLength = 30
        Me.TxtWrRozchod.Name = "TxtWrRozchod"
        Me.TxtWrRozchod.Size = New System.Drawing.Size(110, 22)
        Me.TxtWrRozchod.TabIndex = 9
        Me.TxtWrRozchod.Tag = ""
        Me.TxtWrRozchod.Text = "0,00"
        Me.TxtWrRozchod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtWrPrzychod
        '
        Me.TxtWrPrzychod.Enabled = False
        Me.TxtWrPrzychod.Location = New System.Drawing.Point(440, 3)
        Me.TxtWrPrzychod.MaxLength = 30
        Me.TxtWrPrzychod.Name = "TxtWrPrzychod"
        Me.TxtWrPrzychod.Size = New System.Drawing.Size(110, 22)
        Me.TxtWrPrzychod.TabIndex = 8
        Me.TxtWrPrzychod.Tag = ""
        Me.TxtWrPrzychod.Text = "0,00"
        Me.TxtWrPrzychod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxRaport)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(733, 64)
        Me.PnlTop.TabIndex = 1
        '
        'GBoxRaport
        '
        Me.GBoxRaport.Controls.Add(Me.LblWrK)
        Me.GBoxRaport.Controls.Add(Me.TxtWrK)
        Me.GBoxRaport.Controls.Add(Me.LblDataDo)
        Me.GBoxRaport.Controls.Add(Me.LblDataOd)
        Me.GBoxRaport.Controls.Add(Me.LblWrP)
        Me.GBoxRaport.Controls.Add(Me.TxtWrP)
        Me.GBoxRaport.Controls.Add(Me.DtDataDo)
        Me.GBoxRaport.Controls.Add(Me.DtDataOd)
        Me.GBoxRaport.Controls.Add(Me.LblKasa)
        Me.GBoxRaport.Controls.Add(Me.CboKasa)
        Me.GBoxRaport.Controls.Add(Me.LblOkres)
        Me.GBoxRaport.Controls.Add(Me.CboOkres)
        Me.GBoxRaport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxRaport.Location = New System.Drawing.Point(0, 0)
        Me.GBoxRaport.Name = "GBoxRaport"
        Me.GBoxRaport.Size = New System.Drawing.Size(733, 64)
        Me.GBoxRaport.TabIndex = 0
        Me.GBoxRaport.TabStop = False
        '
        'LblWrK
        '
        Me.LblWrK.Location = New System.Drawing.Point(606, 12)
        Me.LblWrK.Name = "LblWrK"
        Me.LblWrK.Size = New System.Drawing.Size(114, 16)
        Me.LblWrK.TabIndex = 17
        Me.LblWrK.Text = "Stan końcowy"
        Me.LblWrK.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TxtWrK
        '
        Me.TxtWrK.Enabled = False
        Me.TxtWrK.Location = New System.Drawing.Point(607, 31)
        Me.TxtWrK.MaxLength = 30
        Me.TxtWrK.Name = "TxtWrK"
        Me.TxtWrK.Size = New System.Drawing.Size(114, 22)
        Me.TxtWrK.TabIndex = 5
        Me.TxtWrK.Tag = ""
        Me.TxtWrK.Text = "0,00"
        Me.TxtWrK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(372, 13)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(106, 16)
        Me.LblDataDo.TabIndex = 15
        Me.LblDataDo.Text = "Do dnia"
        Me.LblDataDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblDataOd
        '
        Me.LblDataOd.Location = New System.Drawing.Point(263, 13)
        Me.LblDataOd.Name = "LblDataOd"
        Me.LblDataOd.Size = New System.Drawing.Size(106, 16)
        Me.LblDataOd.TabIndex = 14
        Me.LblDataOd.Text = "Od dnia"
        Me.LblDataOd.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblWrP
        '
        Me.LblWrP.Location = New System.Drawing.Point(486, 12)
        Me.LblWrP.Name = "LblWrP"
        Me.LblWrP.Size = New System.Drawing.Size(114, 16)
        Me.LblWrP.TabIndex = 13
        Me.LblWrP.Text = "Stan początkowy"
        Me.LblWrP.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtWrP
        '
        Me.TxtWrP.Location = New System.Drawing.Point(487, 31)
        Me.TxtWrP.MaxLength = 30
        Me.TxtWrP.Name = "TxtWrP"
        Me.TxtWrP.Size = New System.Drawing.Size(114, 22)
        Me.TxtWrP.TabIndex = 4
        Me.TxtWrP.Tag = ""
        Me.TxtWrP.Text = "0,00"
        Me.TxtWrP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(375, 31)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(106, 22)
        Me.DtDataDo.TabIndex = 3
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(263, 31)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(106, 22)
        Me.DtDataOd.TabIndex = 2
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblKasa
        '
        Me.LblKasa.Location = New System.Drawing.Point(12, 14)
        Me.LblKasa.Name = "LblKasa"
        Me.LblKasa.Size = New System.Drawing.Size(116, 16)
        Me.LblKasa.TabIndex = 7
        Me.LblKasa.Text = "Kasa"
        Me.LblKasa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboKasa
        '
        Me.CboKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKasa.Location = New System.Drawing.Point(12, 31)
        Me.CboKasa.Name = "CboKasa"
        Me.CboKasa.Size = New System.Drawing.Size(116, 24)
        Me.CboKasa.TabIndex = 0
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(136, 13)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(92, 16)
        Me.LblOkres.TabIndex = 5
        Me.LblOkres.Text = "Okres księgowy"
        Me.LblOkres.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(136, 31)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(121, 24)
        Me.CboOkres.TabIndex = 1
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxDokumenty)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 64)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(733, 368)
        Me.PnlFill.TabIndex = 2
        '
        'GBoxDokumenty
        '
        Me.GBoxDokumenty.Controls.Add(Me.PnlListV)
        Me.GBoxDokumenty.Controls.Add(Me.PnlTBar)
        Me.GBoxDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDokumenty.Name = "GBoxDokumenty"
        Me.GBoxDokumenty.Size = New System.Drawing.Size(733, 368)
        Me.GBoxDokumenty.TabIndex = 1
        Me.GBoxDokumenty.TabStop = False
        Me.GBoxDokumenty.Text = "Dokumenty"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListVDokumenty)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 45)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(727, 320)
        Me.PnlListV.TabIndex = 1
        '
        'ListVDokumenty
        '
        Me.ListVDokumenty.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHDokumentyNrDokumentu, Me.CHDataDokumentu, Me.CHKontrahent, Me.CHPrzychod, Me.CHRozchod})
        Me.ListVDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVDokumenty.HideSelection = False
        Me.ListVDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.ListVDokumenty.MultiSelect = False
        Me.ListVDokumenty.Name = "ListVDokumenty"
        Me.ListVDokumenty.Size = New System.Drawing.Size(727, 320)
        Me.ListVDokumenty.SmallImageList = Me.ImgListV
        Me.ListVDokumenty.TabIndex = 7
        Me.ListVDokumenty.UseCompatibleStateImageBehavior = False
        Me.ListVDokumenty.View = System.Windows.Forms.View.Details
        '
        'CHDokumentyNrDokumentu
        '
        Me.CHDokumentyNrDokumentu.Text = "Nr dokumentu"
        Me.CHDokumentyNrDokumentu.Width = 120
        '
        'CHDataDokumentu
        '
        Me.CHDataDokumentu.Text = "Data dokumentu"
        Me.CHDataDokumentu.Width = 110
        '
        'CHKontrahent
        '
        Me.CHKontrahent.Text = "Kontrahent"
        Me.CHKontrahent.Width = 210
        '
        'CHPrzychod
        '
        Me.CHPrzychod.Text = "Przychód"
        Me.CHPrzychod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPrzychod.Width = 110
        '
        'CHRozchod
        '
        Me.CHRozchod.Text = "Rozchód"
        Me.CHRozchod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHRozchod.Width = 110
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "PlusSmall.ico")
        Me.ImgListV.Images.SetKeyName(1, "MinusSmall.ico")
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBarDokumenty)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(3, 18)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Size = New System.Drawing.Size(727, 27)
        Me.PnlTBar.TabIndex = 0
        '
        'TBarDokumenty
        '
        Me.TBarDokumenty.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarDokumenty.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarBtDokumentyNewDefKp, Me.TBarBtDokumentyNew, Me.TBarBtDokumentyOpen, Me.TBarBtDokumentySep02, Me.TBarBtDokumentyDelete, Me.TBarBtDokumentyPrint})
        Me.TBarDokumenty.Divider = False
        Me.TBarDokumenty.DropDownArrows = True
        Me.TBarDokumenty.ImageList = Me.ImgListTBar
        Me.TBarDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.TBarDokumenty.Name = "TBarDokumenty"
        Me.TBarDokumenty.ShowToolTips = True
        Me.TBarDokumenty.Size = New System.Drawing.Size(727, 26)
        Me.TBarDokumenty.TabIndex = 6
        '
        'TBarBtDokumentyNewDefKp
        '
        Me.TBarBtDokumentyNewDefKp.ImageIndex = 4
        Me.TBarBtDokumentyNewDefKp.Name = "TBarBtDokumentyNewDefKp"
        Me.TBarBtDokumentyNewDefKp.Tag = "NEWDEFKP"
        Me.TBarBtDokumentyNewDefKp.ToolTipText = "Domyślny dokument KP"
        '
        'TBarBtDokumentyNew
        '
        Me.TBarBtDokumentyNew.ImageIndex = 0
        Me.TBarBtDokumentyNew.Name = "TBarBtDokumentyNew"
        Me.TBarBtDokumentyNew.Tag = "NEWDOKUMENTKP"
        Me.TBarBtDokumentyNew.ToolTipText = "Nowy dokument KP"
        '
        'TBarBtDokumentyOpen
        '
        Me.TBarBtDokumentyOpen.ImageIndex = 1
        Me.TBarBtDokumentyOpen.Name = "TBarBtDokumentyOpen"
        Me.TBarBtDokumentyOpen.Tag = "OPENDOKUMENT"
        Me.TBarBtDokumentyOpen.ToolTipText = "Edycja"
        '
        'TBarBtDokumentySep02
        '
        Me.TBarBtDokumentySep02.Name = "TBarBtDokumentySep02"
        Me.TBarBtDokumentySep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtDokumentyDelete
        '
        Me.TBarBtDokumentyDelete.ImageIndex = 2
        Me.TBarBtDokumentyDelete.Name = "TBarBtDokumentyDelete"
        Me.TBarBtDokumentyDelete.Tag = "DELETEDOKUMENT"
        Me.TBarBtDokumentyDelete.ToolTipText = "Usuń"
        '
        'TBarBtDokumentyPrint
        '
        Me.TBarBtDokumentyPrint.ImageIndex = 3
        Me.TBarBtDokumentyPrint.Name = "TBarBtDokumentyPrint"
        Me.TBarBtDokumentyPrint.Tag = "PRINTDOKUMENT"
        '
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "New.ico")
        Me.ImgListTBar.Images.SetKeyName(1, "")
        Me.ImgListTBar.Images.SetKeyName(2, "")
        Me.ImgListTBar.Images.SetKeyName(3, "Print.ico")
        Me.ImgListTBar.Images.SetKeyName(4, "NewKp.ico")
        '
        'ILstCtxV
        '
        Me.ILstCtxV.ImageStream = CType(resources.GetObject("ILstCtxV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILstCtxV.TransparentColor = System.Drawing.Color.Transparent
        Me.ILstCtxV.Images.SetKeyName(0, "")
        Me.ILstCtxV.Images.SetKeyName(1, "NewKp.ico")
        Me.ILstCtxV.Images.SetKeyName(2, "NewKw.ico")
        Me.ILstCtxV.Images.SetKeyName(3, "")
        Me.ILstCtxV.Images.SetKeyName(4, "")
        Me.ILstCtxV.Images.SetKeyName(5, "")
        Me.ILstCtxV.Images.SetKeyName(6, "NewKp.ico")
        Me.ILstCtxV.Images.SetKeyName(7, "NewKw.ico")
        Me.ILstCtxV.Images.SetKeyName(8, "Print.ico")
        Me.ILstCtxV.Images.SetKeyName(9, "Forsa.ico")
        '
        'CtxLstV
        '
        Me.CtxLstV.ImageList = Me.ILstCtxV
        Me.CtxLstV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxLstVNew, Me.CtxLstVOpen, Me.CtxLstVSep01, Me.CtxLstVDelete, Me.CtxListVSep02, Me.CtxListVPrint, Me.CtxListVSep03, Me.CtxListVRozrach})
        '
        'CtxLstVNew
        '
        Me.CtxLstVNew.ImageIndex = 0
        Me.CtxLstVNew.Index = 0
        Me.CtxLstVNew.OwnerDraw = True
        Me.CtxLstVNew.Tag = ""
        Me.CtxLstVNew.Text = "Nowy dokument"
        '
        'CtxLstVOpen
        '
        Me.CtxLstVOpen.ImageIndex = 3
        Me.CtxLstVOpen.Index = 1
        Me.CtxLstVOpen.OwnerDraw = True
        Me.CtxLstVOpen.Tag = "OPENDOKUMENT"
        Me.CtxLstVOpen.Text = "Edycja"
        '
        'CtxLstVSep01
        '
        Me.CtxLstVSep01.Index = 2
        Me.CtxLstVSep01.Tag = ""
        Me.CtxLstVSep01.Text = "-"
        '
        'CtxLstVDelete
        '
        Me.CtxLstVDelete.ImageIndex = 4
        Me.CtxLstVDelete.Index = 3
        Me.CtxLstVDelete.OwnerDraw = True
        Me.CtxLstVDelete.Tag = "DELETEDOKUMENT"
        Me.CtxLstVDelete.Text = "Usuń"
        '
        'CtxListVSep02
        '
        Me.CtxListVSep02.Index = 4
        Me.CtxListVSep02.Tag = ""
        Me.CtxListVSep02.Text = "-"
        '
        'CtxListVPrint
        '
        Me.CtxListVPrint.ImageIndex = 8
        Me.CtxListVPrint.Index = 5
        Me.CtxListVPrint.OwnerDraw = True
        Me.CtxListVPrint.Tag = "PRINTDOKUMENT"
        Me.CtxListVPrint.Text = "Drukuj dokument"
        '
        'CtxListVSep03
        '
        Me.CtxListVSep03.Index = 6
        Me.CtxListVSep03.Tag = ""
        Me.CtxListVSep03.Text = "-"
        '
        'CtxListVRozrach
        '
        Me.CtxListVRozrach.ImageIndex = 9
        Me.CtxListVRozrach.Index = 7
        Me.CtxListVRozrach.OwnerDraw = True
        Me.CtxListVRozrach.Tag = "ROZRACH"
        Me.CtxListVRozrach.Text = "Rozrachunki"
        '
        'CtxMnuNew
        '
        Me.CtxMnuNew.ImageList = Me.ILstCtxV
        '
        'frmRaportKasowy
        '
        Me.ClientSize = New System.Drawing.Size(733, 497)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRaportKasowy"
        Me.Text = "Raport kasowy"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlBottom.ResumeLayout(False)
        Me.PnlBottom.PerformLayout()
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxRaport.ResumeLayout(False)
        Me.GBoxRaport.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxDokumenty.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents PnlBottom As System.Windows.Forms.Panel
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents GBoxDokumenty As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxRaport As System.Windows.Forms.GroupBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents LblKasa As System.Windows.Forms.Label
    Friend WithEvents CboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents LblDataOd As System.Windows.Forms.Label
    Friend WithEvents LblWrP As System.Windows.Forms.Label
    Friend WithEvents TxtWrP As System.Windows.Forms.TextBox
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents TBarDokumenty As System.Windows.Forms.ToolBar
    Friend WithEvents TBarBtDokumentyNewKp As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDokumentyOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDokumentySep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDokumentyDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImgListTBar As System.Windows.Forms.ImageList
    Friend WithEvents ListVDokumenty As System.Windows.Forms.ListView
    Friend WithEvents CHDokumentyNrDokumentu As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDataDokumentu As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKontrahent As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPrzychod As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Private WithEvents ILstCtxV As System.Windows.Forms.ImageList
    Friend WithEvents CtxLstV As torlerel.PVContextMenu
    Friend CtxLstVNew As torlerel.PVContextMenu.CMenuItem
    Friend CtxLstVOpen As torlerel.PVContextMenu.CMenuItem
    Friend CtxLstVSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxLstVDelete As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents CHRozchod As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblWrK As System.Windows.Forms.Label
    Friend WithEvents TxtWrK As System.Windows.Forms.TextBox
    Friend WithEvents TxtWrRozchod As System.Windows.Forms.TextBox
    Friend WithEvents TxtWrPrzychod As System.Windows.Forms.TextBox
    Friend WithEvents LblWrRazem As System.Windows.Forms.Label
    Friend WithEvents TBarBtDokumentyNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents CtxMnuNew As torlerel.PVContextMenu
    Friend WithEvents TBarBtDokumentyPrint As System.Windows.Forms.ToolBarButton
    Friend CtxListVSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxListVPrint As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents TBarBtDokumentyNewDefKp As System.Windows.Forms.ToolBarButton
    Friend CtxListVSep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxListVRozrach As torlerel.PVContextMenu.CMenuItem
End Class
