<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentRozliczenia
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentRozliczenia))
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxWskazania = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ListVWskazania = New System.Windows.Forms.ListView()
        Me.CHWskazaniaMiernik = New System.Windows.Forms.ColumnHeader()
        Me.CHWskazaniaStanPop = New System.Windows.Forms.ColumnHeader()
        Me.CHWskazaniaStanAkt = New System.Windows.Forms.ColumnHeader()
        Me.CHWskazaniaIlosc = New System.Windows.Forms.ColumnHeader()
        Me.CtxMnuStripWskazania = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripWskazaniaOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TBarWskazania = New System.Windows.Forms.ToolBar()
        Me.TBarWskazaniaBtOpen = New System.Windows.Forms.ToolBarButton()
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxDokument = New System.Windows.Forms.GroupBox()
        Me.TxtIloscDni = New System.Windows.Forms.Label()
        Me.LblDni = New System.Windows.Forms.Label()
        Me.LblPlatnikLokalu = New System.Windows.Forms.Label()
        Me.CboPlatnikLokalu = New System.Windows.Forms.ComboBox()
        Me.TxtLokal = New System.Windows.Forms.Label()
        Me.LblLokal = New System.Windows.Forms.Label()
        Me.LblDataDo = New System.Windows.Forms.Label()
        Me.DtDataDo = New torlerel.PVDtPicker()
        Me.LblDataOd = New System.Windows.Forms.Label()
        Me.DtDataOd = New torlerel.PVDtPicker()
        Me.LblDataDokumentu = New System.Windows.Forms.Label()
        Me.DtDataDokumentu = New torlerel.PVDtPicker()
        Me.LblNrDokumentu = New System.Windows.Forms.Label()
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox()
        Me.PnlBottom = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.GBoxRozliczenie = New System.Windows.Forms.GroupBox()
        Me.PnlListVSkladniki = New System.Windows.Forms.Panel()
        Me.ListVPozycje = New System.Windows.Forms.ListView()
        Me.CHPozycjeSkladnik = New System.Windows.Forms.ColumnHeader()
        Me.CHPozycjeIlosc = New System.Windows.Forms.ColumnHeader()
        Me.CHPozycjeJm = New System.Windows.Forms.ColumnHeader()
        Me.CHPozycjeCena = New System.Windows.Forms.ColumnHeader()
        Me.CHPozycjeStawkaVat = New System.Windows.Forms.ColumnHeader()
        Me.CHPozycjeWrBrutto = New System.Windows.Forms.ColumnHeader()
        Me.CHPozycjeWrBruttoZal = New System.Windows.Forms.ColumnHeader()
        Me.CHPozycjeIloscZal = New System.Windows.Forms.ColumnHeader()
        Me.CHPozycjeWrBruttoRoznic = New System.Windows.Forms.ColumnHeader()
        Me.CHPozycjeWrRazem = New System.Windows.Forms.ColumnHeader()
        Me.CtxMnuStripSkladniki = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripSkladnikiOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TBarPozycje = New System.Windows.Forms.ToolBar()
        Me.TBarPozycjeBtOpen = New System.Windows.Forms.ToolBarButton()
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxWskazania.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.CtxMnuStripWskazania.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GBoxDokument.SuspendLayout()
        Me.PnlBottom.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GBoxRozliczenie.SuspendLayout()
        Me.PnlListVSkladniki.SuspendLayout()
        Me.CtxMnuStripSkladniki.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlBottom)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(1012, 592)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxWskazania)
        Me.PnlTop.Controls.Add(Me.GBoxDokument)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(1012, 273)
        Me.PnlTop.TabIndex = 0
        '
        'GBoxWskazania
        '
        Me.GBoxWskazania.Controls.Add(Me.Panel1)
        Me.GBoxWskazania.Controls.Add(Me.Panel2)
        Me.GBoxWskazania.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxWskazania.Location = New System.Drawing.Point(433, 0)
        Me.GBoxWskazania.Name = "GBoxWskazania"
        Me.GBoxWskazania.Size = New System.Drawing.Size(579, 273)
        Me.GBoxWskazania.TabIndex = 1
        Me.GBoxWskazania.TabStop = False
        Me.GBoxWskazania.Text = "Wskazania mierników"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ListVWskazania)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(8, 0, 8, 10)
        Me.Panel1.Size = New System.Drawing.Size(573, 220)
        Me.Panel1.TabIndex = 5
        '
        'ListVWskazania
        '
        Me.ListVWskazania.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHWskazaniaMiernik, Me.CHWskazaniaStanPop, Me.CHWskazaniaStanAkt, Me.CHWskazaniaIlosc})
        Me.ListVWskazania.ContextMenuStrip = Me.CtxMnuStripWskazania
        Me.ListVWskazania.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVWskazania.HideSelection = False
        Me.ListVWskazania.Location = New System.Drawing.Point(8, 0)
        Me.ListVWskazania.MultiSelect = False
        Me.ListVWskazania.Name = "ListVWskazania"
        Me.ListVWskazania.Size = New System.Drawing.Size(557, 210)
        Me.ListVWskazania.SmallImageList = Me.ImgListV
        Me.ListVWskazania.TabIndex = 4
        Me.ListVWskazania.UseCompatibleStateImageBehavior = False
        Me.ListVWskazania.View = System.Windows.Forms.View.Details
        '
        'CHWskazaniaMiernik
        '
        Me.CHWskazaniaMiernik.Text = "Miernik"
        Me.CHWskazaniaMiernik.Width = 150
        '
        'CHWskazaniaStanPop
        '
        Me.CHWskazaniaStanPop.Text = "Stan pop."
        Me.CHWskazaniaStanPop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWskazaniaStanPop.Width = 80
        '
        'CHWskazaniaStanAkt
        '
        Me.CHWskazaniaStanAkt.Text = "Stan akt."
        Me.CHWskazaniaStanAkt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWskazaniaStanAkt.Width = 80
        '
        'CHWskazaniaIlosc
        '
        Me.CHWskazaniaIlosc.Text = "Ilość"
        Me.CHWskazaniaIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWskazaniaIlosc.Width = 80
        '
        'CtxMnuStripWskazania
        '
        Me.CtxMnuStripWskazania.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuStripWskazania.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripWskazaniaOpen})
        Me.CtxMnuStripWskazania.Name = "CtxMnuStripSkladniki"
        Me.CtxMnuStripWskazania.Size = New System.Drawing.Size(155, 30)
        '
        'CtxMnuStripWskazaniaOpen
        '
        Me.CtxMnuStripWskazaniaOpen.Image = My.Resources.Resources.Open
        Me.CtxMnuStripWskazaniaOpen.Name = "CtxMnuStripWskazaniaOpen"
        Me.CtxMnuStripWskazaniaOpen.Size = New System.Drawing.Size(154, 26)
        Me.CtxMnuStripWskazaniaOpen.Tag = "OPENWSKAZANIE"
        Me.CtxMnuStripWskazaniaOpen.Text = "Edycja [F2]"
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        Me.ImgListV.Images.SetKeyName(1, "")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TBarWskazania)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 18)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Panel2.Size = New System.Drawing.Size(573, 32)
        Me.Panel2.TabIndex = 4
        '
        'TBarWskazania
        '
        Me.TBarWskazania.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarWskazania.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarWskazaniaBtOpen})
        Me.TBarWskazania.Divider = False
        Me.TBarWskazania.DropDownArrows = True
        Me.TBarWskazania.ImageList = Me.ImgListTBar
        Me.TBarWskazania.Location = New System.Drawing.Point(10, 0)
        Me.TBarWskazania.Name = "TBarWskazania"
        Me.TBarWskazania.ShowToolTips = True
        Me.TBarWskazania.Size = New System.Drawing.Size(563, 26)
        Me.TBarWskazania.TabIndex = 0
        '
        'TBarWskazaniaBtOpen
        '
        Me.TBarWskazaniaBtOpen.ImageIndex = 1
        Me.TBarWskazaniaBtOpen.Name = "TBarWskazaniaBtOpen"
        Me.TBarWskazaniaBtOpen.Tag = "OPENWSKAZANIE"
        Me.TBarWskazaniaBtOpen.ToolTipText = "Edycja [F2]"
        '
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "")
        Me.ImgListTBar.Images.SetKeyName(1, "")
        Me.ImgListTBar.Images.SetKeyName(2, "")
        '
        'GBoxDokument
        '
        Me.GBoxDokument.Controls.Add(Me.TxtIloscDni)
        Me.GBoxDokument.Controls.Add(Me.LblDni)
        Me.GBoxDokument.Controls.Add(Me.LblPlatnikLokalu)
        Me.GBoxDokument.Controls.Add(Me.CboPlatnikLokalu)
        Me.GBoxDokument.Controls.Add(Me.TxtLokal)
        Me.GBoxDokument.Controls.Add(Me.LblLokal)
        Me.GBoxDokument.Controls.Add(Me.LblDataDo)
        Me.GBoxDokument.Controls.Add(Me.DtDataDo)
        Me.GBoxDokument.Controls.Add(Me.LblDataOd)
        Me.GBoxDokument.Controls.Add(Me.DtDataOd)
        Me.GBoxDokument.Controls.Add(Me.LblDataDokumentu)
        Me.GBoxDokument.Controls.Add(Me.DtDataDokumentu)
        Me.GBoxDokument.Controls.Add(Me.LblNrDokumentu)
        Me.GBoxDokument.Controls.Add(Me.TxtNrDokumentu)
        Me.GBoxDokument.Dock = System.Windows.Forms.DockStyle.Left
        Me.GBoxDokument.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDokument.Name = "GBoxDokument"
        Me.GBoxDokument.Size = New System.Drawing.Size(433, 273)
        Me.GBoxDokument.TabIndex = 0
        Me.GBoxDokument.TabStop = False
        '
        'TxtIloscDni
        '
        Me.TxtIloscDni.BackColor = System.Drawing.SystemColors.Window
        Me.TxtIloscDni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtIloscDni.Location = New System.Drawing.Point(250, 203)
        Me.TxtIloscDni.Name = "TxtIloscDni"
        Me.TxtIloscDni.Size = New System.Drawing.Size(57, 23)
        Me.TxtIloscDni.TabIndex = 6
        Me.TxtIloscDni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDni
        '
        Me.LblDni.Location = New System.Drawing.Point(254, 185)
        Me.LblDni.Name = "LblDni"
        Me.LblDni.Size = New System.Drawing.Size(53, 18)
        Me.LblDni.TabIndex = 66
        Me.LblDni.Text = "Dni"
        Me.LblDni.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblPlatnikLokalu
        '
        Me.LblPlatnikLokalu.Location = New System.Drawing.Point(19, 129)
        Me.LblPlatnikLokalu.Name = "LblPlatnikLokalu"
        Me.LblPlatnikLokalu.Size = New System.Drawing.Size(274, 19)
        Me.LblPlatnikLokalu.TabIndex = 64
        Me.LblPlatnikLokalu.Text = "Płatnik"
        Me.LblPlatnikLokalu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboPlatnikLokalu
        '
        Me.CboPlatnikLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPlatnikLokalu.Location = New System.Drawing.Point(19, 148)
        Me.CboPlatnikLokalu.Name = "CboPlatnikLokalu"
        Me.CboPlatnikLokalu.Size = New System.Drawing.Size(395, 24)
        Me.CboPlatnikLokalu.TabIndex = 3
        '
        'TxtLokal
        '
        Me.TxtLokal.BackColor = System.Drawing.SystemColors.Window
        Me.TxtLokal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtLokal.Location = New System.Drawing.Point(19, 92)
        Me.TxtLokal.Name = "TxtLokal"
        Me.TxtLokal.Size = New System.Drawing.Size(395, 23)
        Me.TxtLokal.TabIndex = 2
        Me.TxtLokal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblLokal
        '
        Me.LblLokal.Location = New System.Drawing.Point(19, 74)
        Me.LblLokal.Name = "LblLokal"
        Me.LblLokal.Size = New System.Drawing.Size(82, 18)
        Me.LblLokal.TabIndex = 62
        Me.LblLokal.Text = "Lokal"
        Me.LblLokal.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(134, 185)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(106, 18)
        Me.LblDataDo.TabIndex = 60
        Me.LblDataDo.Text = "do dnia"
        Me.LblDataDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(134, 203)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(101, 22)
        Me.DtDataDo.TabIndex = 5
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataOd
        '
        Me.LblDataOd.Location = New System.Drawing.Point(19, 185)
        Me.LblDataOd.Name = "LblDataOd"
        Me.LblDataOd.Size = New System.Drawing.Size(106, 18)
        Me.LblDataOd.TabIndex = 59
        Me.LblDataOd.Text = "Od dnia"
        Me.LblDataOd.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(19, 203)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(101, 22)
        Me.DtDataOd.TabIndex = 4
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.Location = New System.Drawing.Point(313, 23)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(106, 14)
        Me.LblDataDokumentu.TabIndex = 58
        Me.LblDataDokumentu.Text = "Data dokumentu"
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(313, 42)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(101, 22)
        Me.DtDataDokumentu.TabIndex = 1
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.Location = New System.Drawing.Point(19, 23)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(111, 14)
        Me.LblNrDokumentu.TabIndex = 26
        Me.LblNrDokumentu.Text = "Nr dokumentu"
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(19, 42)
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(274, 22)
        Me.TxtNrDokumentu.TabIndex = 0
        Me.TxtNrDokumentu.Tag = "DEFAULT"
        '
        'PnlBottom
        '
        Me.PnlBottom.Controls.Add(Me.Panel5)
        Me.PnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlBottom.Location = New System.Drawing.Point(0, 273)
        Me.PnlBottom.Name = "PnlBottom"
        Me.PnlBottom.Size = New System.Drawing.Size(1012, 319)
        Me.PnlBottom.TabIndex = 1
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.GBoxRozliczenie)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1012, 319)
        Me.Panel5.TabIndex = 1
        '
        'GBoxRozliczenie
        '
        Me.GBoxRozliczenie.Controls.Add(Me.PnlListVSkladniki)
        Me.GBoxRozliczenie.Controls.Add(Me.Panel4)
        Me.GBoxRozliczenie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxRozliczenie.Location = New System.Drawing.Point(0, 0)
        Me.GBoxRozliczenie.Name = "GBoxRozliczenie"
        Me.GBoxRozliczenie.Size = New System.Drawing.Size(1012, 319)
        Me.GBoxRozliczenie.TabIndex = 0
        Me.GBoxRozliczenie.TabStop = False
        Me.GBoxRozliczenie.Text = "Rozliczenie"
        '
        'PnlListVSkladniki
        '
        Me.PnlListVSkladniki.Controls.Add(Me.ListVPozycje)
        Me.PnlListVSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListVSkladniki.Location = New System.Drawing.Point(3, 50)
        Me.PnlListVSkladniki.Name = "PnlListVSkladniki"
        Me.PnlListVSkladniki.Padding = New System.Windows.Forms.Padding(8, 0, 8, 10)
        Me.PnlListVSkladniki.Size = New System.Drawing.Size(1006, 266)
        Me.PnlListVSkladniki.TabIndex = 5
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHPozycjeSkladnik, Me.CHPozycjeIlosc, Me.CHPozycjeJm, Me.CHPozycjeCena, Me.CHPozycjeStawkaVat, Me.CHPozycjeWrBrutto, Me.CHPozycjeWrBruttoZal, Me.CHPozycjeIloscZal, Me.CHPozycjeWrBruttoRoznic, Me.CHPozycjeWrRazem})
        Me.ListVPozycje.ContextMenuStrip = Me.CtxMnuStripSkladniki
        Me.ListVPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVPozycje.HideSelection = False
        Me.ListVPozycje.Location = New System.Drawing.Point(8, 0)
        Me.ListVPozycje.MultiSelect = False
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(990, 256)
        Me.ListVPozycje.SmallImageList = Me.ImgListV
        Me.ListVPozycje.TabIndex = 4
        Me.ListVPozycje.UseCompatibleStateImageBehavior = False
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'CHPozycjeSkladnik
        '
        Me.CHPozycjeSkladnik.Text = "Nazwa składnika"
        Me.CHPozycjeSkladnik.Width = 200
        '
        'CHPozycjeIlosc
        '
        Me.CHPozycjeIlosc.Text = "Ilość"
        Me.CHPozycjeIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPozycjeIlosc.Width = 80
        '
        'CHPozycjeJm
        '
        Me.CHPozycjeJm.Text = "J. m."
        Me.CHPozycjeJm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CHPozycjeCena
        '
        Me.CHPozycjeCena.Text = "Cena"
        Me.CHPozycjeCena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPozycjeCena.Width = 80
        '
        'CHPozycjeStawkaVat
        '
        Me.CHPozycjeStawkaVat.Text = "St. vat"
        Me.CHPozycjeStawkaVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CHPozycjeWrBrutto
        '
        Me.CHPozycjeWrBrutto.Text = "Wart. zużycia"
        Me.CHPozycjeWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPozycjeWrBrutto.Width = 100
        '
        'CHPozycjeWrBruttoZal
        '
        Me.CHPozycjeWrBruttoZal.Text = "Wart. zaliczek"
        Me.CHPozycjeWrBruttoZal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPozycjeWrBruttoZal.Width = 100
        '
        'CHPozycjeIloscZal
        '
        Me.CHPozycjeIloscZal.Text = "Ilość zal."
        Me.CHPozycjeIloscZal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPozycjeIloscZal.Width = 80
        '
        'CHPozycjeWrBruttoRoznic
        '
        Me.CHPozycjeWrBruttoRoznic.Text = "Wart. różnic"
        Me.CHPozycjeWrBruttoRoznic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPozycjeWrBruttoRoznic.Width = 100
        '
        'CHPozycjeWrRazem
        '
        Me.CHPozycjeWrRazem.Text = "Wart. rozliczenia"
        Me.CHPozycjeWrRazem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPozycjeWrRazem.Width = 100
        '
        'CtxMnuStripSkladniki
        '
        Me.CtxMnuStripSkladniki.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuStripSkladniki.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripSkladnikiOpen})
        Me.CtxMnuStripSkladniki.Name = "CtxMnuStripSkladniki"
        Me.CtxMnuStripSkladniki.Size = New System.Drawing.Size(126, 30)
        '
        'CtxMnuStripSkladnikiOpen
        '
        Me.CtxMnuStripSkladnikiOpen.Image = My.Resources.Resources.Open
        Me.CtxMnuStripSkladnikiOpen.Name = "CtxMnuStripSkladnikiOpen"
        Me.CtxMnuStripSkladnikiOpen.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuStripSkladnikiOpen.Tag = "OPENSKLADNIK"
        Me.CtxMnuStripSkladnikiOpen.Text = "Edycja"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TBarPozycje)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 18)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Panel4.Size = New System.Drawing.Size(1006, 32)
        Me.Panel4.TabIndex = 4
        '
        'TBarPozycje
        '
        Me.TBarPozycje.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarPozycje.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarPozycjeBtOpen})
        Me.TBarPozycje.Divider = False
        Me.TBarPozycje.DropDownArrows = True
        Me.TBarPozycje.ImageList = Me.ImgListTBar
        Me.TBarPozycje.Location = New System.Drawing.Point(10, 0)
        Me.TBarPozycje.Name = "TBarPozycje"
        Me.TBarPozycje.ShowToolTips = True
        Me.TBarPozycje.Size = New System.Drawing.Size(996, 26)
        Me.TBarPozycje.TabIndex = 0
        '
        'TBarPozycjeBtOpen
        '
        Me.TBarPozycjeBtOpen.ImageIndex = 1
        Me.TBarPozycjeBtOpen.Name = "TBarPozycjeBtOpen"
        Me.TBarPozycjeBtOpen.Tag = "OPENPOZYCJA"
        Me.TBarPozycjeBtOpen.ToolTipText = "Edycja"
        '
        'frmDokumentRozliczenia
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(1012, 629)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDokumentRozliczenia"
        Me.Text = "Dokument rozliczenia"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxWskazania.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.CtxMnuStripWskazania.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GBoxDokument.ResumeLayout(False)
        Me.GBoxDokument.PerformLayout()
        Me.PnlBottom.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GBoxRozliczenie.ResumeLayout(False)
        Me.PnlListVSkladniki.ResumeLayout(False)
        Me.CtxMnuStripSkladniki.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents PnlBottom As System.Windows.Forms.Panel
    Friend WithEvents GBoxDokument As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxWskazania As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxRozliczenie As System.Windows.Forms.GroupBox
    Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
    Friend WithEvents TxtNrDokumentu As System.Windows.Forms.TextBox
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
    Friend WithEvents LblDataOd As System.Windows.Forms.Label
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents TxtLokal As System.Windows.Forms.Label
    Friend WithEvents LblLokal As System.Windows.Forms.Label
    Friend WithEvents LblPlatnikLokalu As System.Windows.Forms.Label
    Friend WithEvents CboPlatnikLokalu As System.Windows.Forms.ComboBox
    Friend WithEvents TxtIloscDni As System.Windows.Forms.Label
    Friend WithEvents LblDni As System.Windows.Forms.Label
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents ImgListTBar As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TBarWskazania As System.Windows.Forms.ToolBar
    Friend WithEvents TBarWskazaniaBtOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents PnlListVSkladniki As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TBarPozycje As System.Windows.Forms.ToolBar
    Friend WithEvents TBarPozycjeBtOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents ListVWskazania As System.Windows.Forms.ListView
    Friend WithEvents ListVPozycje As System.Windows.Forms.ListView
    Friend WithEvents CHWskazaniaMiernik As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPozycjeSkladnik As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWskazaniaStanPop As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWskazaniaStanAkt As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWskazaniaIlosc As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPozycjeIlosc As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPozycjeWrBrutto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPozycjeWrBruttoZal As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPozycjeWrBruttoRoznic As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPozycjeWrRazem As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As torlerel.PVDtPicker
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents CHPozycjeIloscZal As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPozycjeCena As System.Windows.Forms.ColumnHeader
    Friend WithEvents CtxMnuStripSkladniki As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuStripWskazania As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuStripWskazaniaOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CHPozycjeJm As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPozycjeStawkaVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents CtxMnuStripSkladnikiOpen As System.Windows.Forms.ToolStripMenuItem
End Class
