<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmDokumentSprzedazyKorekta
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentSprzedazyKorekta))
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListListV = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuTowary = New torlerel.PVContextMenu
        Me.CtxMnuTowaryNew = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTowaryOpen = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTowarySep01 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTowaryDelete = New torlerel.PVContextMenu.CMenuItem
        Me.PnlMain = New System.Windows.Forms.Panel
        Me.PnlWinnoByc = New System.Windows.Forms.Panel
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TBarTowary = New System.Windows.Forms.ToolBar
        Me.TBarTowaryNew = New System.Windows.Forms.ToolBarButton
        Me.TBarTowaryOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarTowarySep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarTowaryDelete = New System.Windows.Forms.ToolBarButton
        Me.ListVPozycjeMaByc = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.PnlBylo = New System.Windows.Forms.Panel
        Me.GBoxBylo = New System.Windows.Forms.GroupBox
        Me.ListVPozycjeBylo = New System.Windows.Forms.ListView
        Me.CHListVPozycjeLp = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeTowar = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeIlosc = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeJm = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeCena = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeStawkaVat = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeWrNetto = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeWrVat = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeWrBrutto = New System.Windows.Forms.ColumnHeader
        Me.PnlNagl = New System.Windows.Forms.Panel
        Me.GBoxNaglowek = New System.Windows.Forms.GroupBox
        Me.CboRachunekBankowy = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtKwota = New System.Windows.Forms.TextBox
        Me.LblKwota = New System.Windows.Forms.Label
        Me.GBoxSep01 = New System.Windows.Forms.GroupBox
        Me.LblSposobZaplaty = New System.Windows.Forms.Label
        Me.CboSposobZaplaty = New System.Windows.Forms.ComboBox
        Me.LblTresc = New System.Windows.Forms.Label
        Me.TxtTresc = New System.Windows.Forms.TextBox
        Me.LblTerminPlatnosci = New System.Windows.Forms.Label
        Me.DtTerminPlatnosci = New torlerel.PVDtPicker
        Me.LblDataDokumentu = New System.Windows.Forms.Label
        Me.DtDataDokumentu = New torlerel.PVDtPicker
        Me.LblNrDokumentu = New System.Windows.Forms.Label
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.PnlLokPlWl = New System.Windows.Forms.Panel
        Me.GBoxLokal = New System.Windows.Forms.GroupBox
        Me.LblSrcDok = New System.Windows.Forms.Label
        Me.TxtSrcDok = New System.Windows.Forms.Label
        Me.TxtKontrahent = New System.Windows.Forms.Label
        Me.LblKontrahent = New System.Windows.Forms.Label
        Me.PanelFill.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.PnlWinnoByc.SuspendLayout()
        Me.GBoxPozycje.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PnlBylo.SuspendLayout()
        Me.GBoxBylo.SuspendLayout()
        Me.PnlNagl.SuspendLayout()
        Me.GBoxNaglowek.SuspendLayout()
        Me.PnlLokPlWl.SuspendLayout()
        Me.GBoxLokal.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(783, 669)
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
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
        'ImgListListV
        '
        Me.ImgListListV.ImageStream = CType(resources.GetObject("ImgListListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListListV.Images.SetKeyName(0, "")
        '
        'CtxMnuTowary
        '
        Me.CtxMnuTowary.ImageList = Me.ImgListTb
        Me.CtxMnuTowary.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuTowaryNew, Me.CtxMnuTowaryOpen, Me.CtxMnuTowarySep01, Me.CtxMnuTowaryDelete})
        '
        'CtxMnuTowaryNew
        '
        Me.CtxMnuTowaryNew.ImageIndex = 0
        Me.CtxMnuTowaryNew.Index = 0
        Me.CtxMnuTowaryNew.OwnerDraw = True
        Me.CtxMnuTowaryNew.Tag = "NEWTOWAR"
        Me.CtxMnuTowaryNew.Text = "Dodaj"
        '
        'CtxMnuTowaryOpen
        '
        Me.CtxMnuTowaryOpen.ImageIndex = 2
        Me.CtxMnuTowaryOpen.Index = 1
        Me.CtxMnuTowaryOpen.OwnerDraw = True
        Me.CtxMnuTowaryOpen.Tag = "OPENTOWAR"
        Me.CtxMnuTowaryOpen.Text = "Edycja"
        '
        'CtxMnuTowarySep01
        '
        Me.CtxMnuTowarySep01.Index = 2
        Me.CtxMnuTowarySep01.Tag = ""
        Me.CtxMnuTowarySep01.Text = "-"
        '
        'CtxMnuTowaryDelete
        '
        Me.CtxMnuTowaryDelete.ImageIndex = 3
        Me.CtxMnuTowaryDelete.Index = 3
        Me.CtxMnuTowaryDelete.OwnerDraw = True
        Me.CtxMnuTowaryDelete.Tag = "DELETETOWAR"
        Me.CtxMnuTowaryDelete.Text = "Usuń"
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.PnlWinnoByc)
        Me.PnlMain.Controls.Add(Me.PnlBylo)
        Me.PnlMain.Controls.Add(Me.PnlNagl)
        Me.PnlMain.Controls.Add(Me.PnlLokPlWl)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(783, 669)
        Me.PnlMain.TabIndex = 1
        '
        'PnlWinnoByc
        '
        Me.PnlWinnoByc.Controls.Add(Me.GBoxPozycje)
        Me.PnlWinnoByc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlWinnoByc.Location = New System.Drawing.Point(0, 437)
        Me.PnlWinnoByc.Name = "PnlWinnoByc"
        Me.PnlWinnoByc.Size = New System.Drawing.Size(783, 232)
        Me.PnlWinnoByc.TabIndex = 4
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.Add(Me.Panel1)
        Me.GBoxPozycje.Controls.Add(Me.ListVPozycjeMaByc)
        Me.GBoxPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxPozycje.Location = New System.Drawing.Point(0, 0)
        Me.GBoxPozycje.Name = "GBoxPozycje"
        Me.GBoxPozycje.Size = New System.Drawing.Size(783, 232)
        Me.GBoxPozycje.TabIndex = 104
        Me.GBoxPozycje.TabStop = False
        Me.GBoxPozycje.Text = "Winno być"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TBarTowary)
        Me.Panel1.Location = New System.Drawing.Point(14, 18)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 33)
        Me.Panel1.TabIndex = 10
        '
        'TBarTowary
        '
        Me.TBarTowary.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarTowary.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarTowaryNew, Me.TBarTowaryOpen, Me.TBarTowarySep01, Me.TBarTowaryDelete})
        Me.TBarTowary.Divider = False
        Me.TBarTowary.DropDownArrows = True
        Me.TBarTowary.ImageList = Me.ImgListTb
        Me.TBarTowary.Location = New System.Drawing.Point(0, 0)
        Me.TBarTowary.Name = "TBarTowary"
        Me.TBarTowary.ShowToolTips = True
        Me.TBarTowary.Size = New System.Drawing.Size(240, 26)
        Me.TBarTowary.TabIndex = 9
        '
        'TBarTowaryNew
        '
        Me.TBarTowaryNew.ImageIndex = 0
        Me.TBarTowaryNew.Name = "TBarTowaryNew"
        Me.TBarTowaryNew.Tag = "NEWTOWAR"
        Me.TBarTowaryNew.ToolTipText = "Dodaj"
        '
        'TBarTowaryOpen
        '
        Me.TBarTowaryOpen.ImageIndex = 2
        Me.TBarTowaryOpen.Name = "TBarTowaryOpen"
        Me.TBarTowaryOpen.Tag = "OPENTOWAR"
        Me.TBarTowaryOpen.ToolTipText = "Edycja"
        '
        'TBarTowarySep01
        '
        Me.TBarTowarySep01.Name = "TBarTowarySep01"
        Me.TBarTowarySep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarTowaryDelete
        '
        Me.TBarTowaryDelete.ImageIndex = 3
        Me.TBarTowaryDelete.Name = "TBarTowaryDelete"
        Me.TBarTowaryDelete.Tag = "DELETETOWAR"
        Me.TBarTowaryDelete.ToolTipText = "Usuń"
        '
        'ListVPozycjeMaByc
        '
        Me.ListVPozycjeMaByc.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.ListVPozycjeMaByc.FullRowSelect = True
        Me.ListVPozycjeMaByc.HideSelection = False
        Me.ListVPozycjeMaByc.Location = New System.Drawing.Point(3, 51)
        Me.ListVPozycjeMaByc.MultiSelect = False
        Me.ListVPozycjeMaByc.Name = "ListVPozycjeMaByc"
        Me.ListVPozycjeMaByc.Size = New System.Drawing.Size(776, 200)
        Me.ListVPozycjeMaByc.SmallImageList = Me.ImgListListV
        Me.ListVPozycjeMaByc.TabIndex = 9
        Me.ListVPozycjeMaByc.UseCompatibleStateImageBehavior = False
        Me.ListVPozycjeMaByc.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Lp"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nazwa "
        Me.ColumnHeader2.Width = 145
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Ilość"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "J.m."
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 50
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Cena"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Vat"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 50
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Wart. netto"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 80
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Wart. vat"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 70
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Wart. brutto"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader9.Width = 80
        '
        'PnlBylo
        '
        Me.PnlBylo.Controls.Add(Me.GBoxBylo)
        Me.PnlBylo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlBylo.Location = New System.Drawing.Point(0, 254)
        Me.PnlBylo.Name = "PnlBylo"
        Me.PnlBylo.Size = New System.Drawing.Size(783, 183)
        Me.PnlBylo.TabIndex = 3
        '
        'GBoxBylo
        '
        Me.GBoxBylo.Controls.Add(Me.ListVPozycjeBylo)
        Me.GBoxBylo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxBylo.Location = New System.Drawing.Point(0, 0)
        Me.GBoxBylo.Name = "GBoxBylo"
        Me.GBoxBylo.Size = New System.Drawing.Size(783, 183)
        Me.GBoxBylo.TabIndex = 0
        Me.GBoxBylo.TabStop = False
        Me.GBoxBylo.Text = "Było"
        '
        'ListVPozycjeBylo
        '
        Me.ListVPozycjeBylo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVPozycjeLp, Me.CHListVPozycjeTowar, Me.CHListVPozycjeIlosc, Me.CHListVPozycjeJm, Me.CHListVPozycjeCena, Me.CHListVPozycjeStawkaVat, Me.CHListVPozycjeWrNetto, Me.CHListVPozycjeWrVat, Me.CHListVPozycjeWrBrutto})
        Me.ListVPozycjeBylo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVPozycjeBylo.FullRowSelect = True
        Me.ListVPozycjeBylo.HideSelection = False
        Me.ListVPozycjeBylo.Location = New System.Drawing.Point(3, 18)
        Me.ListVPozycjeBylo.MultiSelect = False
        Me.ListVPozycjeBylo.Name = "ListVPozycjeBylo"
        Me.ListVPozycjeBylo.Size = New System.Drawing.Size(777, 162)
        Me.ListVPozycjeBylo.TabIndex = 10
        Me.ListVPozycjeBylo.UseCompatibleStateImageBehavior = False
        Me.ListVPozycjeBylo.View = System.Windows.Forms.View.Details
        '
        'CHListVPozycjeLp
        '
        Me.CHListVPozycjeLp.Text = "Lp"
        Me.CHListVPozycjeLp.Width = 40
        '
        'CHListVPozycjeTowar
        '
        Me.CHListVPozycjeTowar.Text = "Nazwa "
        Me.CHListVPozycjeTowar.Width = 145
        '
        'CHListVPozycjeIlosc
        '
        Me.CHListVPozycjeIlosc.Text = "Ilość"
        Me.CHListVPozycjeIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CHListVPozycjeJm
        '
        Me.CHListVPozycjeJm.Text = "J.m."
        Me.CHListVPozycjeJm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHListVPozycjeJm.Width = 50
        '
        'CHListVPozycjeCena
        '
        Me.CHListVPozycjeCena.Text = "Cena"
        Me.CHListVPozycjeCena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeCena.Width = 80
        '
        'CHListVPozycjeStawkaVat
        '
        Me.CHListVPozycjeStawkaVat.Text = "Vat"
        Me.CHListVPozycjeStawkaVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHListVPozycjeStawkaVat.Width = 50
        '
        'CHListVPozycjeWrNetto
        '
        Me.CHListVPozycjeWrNetto.Text = "Wart. netto"
        Me.CHListVPozycjeWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeWrNetto.Width = 80
        '
        'CHListVPozycjeWrVat
        '
        Me.CHListVPozycjeWrVat.Text = "Wart. vat"
        Me.CHListVPozycjeWrVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeWrVat.Width = 70
        '
        'CHListVPozycjeWrBrutto
        '
        Me.CHListVPozycjeWrBrutto.Text = "Wart. brutto"
        Me.CHListVPozycjeWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeWrBrutto.Width = 80
        '
        'PnlNagl
        '
        Me.PnlNagl.Controls.Add(Me.GBoxNaglowek)
        Me.PnlNagl.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlNagl.Location = New System.Drawing.Point(0, 74)
        Me.PnlNagl.Name = "PnlNagl"
        Me.PnlNagl.Size = New System.Drawing.Size(783, 180)
        Me.PnlNagl.TabIndex = 2
        '
        'GBoxNaglowek
        '
        Me.GBoxNaglowek.Controls.Add(Me.CboRachunekBankowy)
        Me.GBoxNaglowek.Controls.Add(Me.Label1)
        Me.GBoxNaglowek.Controls.Add(Me.TxtKwota)
        Me.GBoxNaglowek.Controls.Add(Me.LblKwota)
        Me.GBoxNaglowek.Controls.Add(Me.GBoxSep01)
        Me.GBoxNaglowek.Controls.Add(Me.LblSposobZaplaty)
        Me.GBoxNaglowek.Controls.Add(Me.CboSposobZaplaty)
        Me.GBoxNaglowek.Controls.Add(Me.LblTresc)
        Me.GBoxNaglowek.Controls.Add(Me.TxtTresc)
        Me.GBoxNaglowek.Controls.Add(Me.LblTerminPlatnosci)
        Me.GBoxNaglowek.Controls.Add(Me.DtTerminPlatnosci)
        Me.GBoxNaglowek.Controls.Add(Me.LblDataDokumentu)
        Me.GBoxNaglowek.Controls.Add(Me.DtDataDokumentu)
        Me.GBoxNaglowek.Controls.Add(Me.LblNrDokumentu)
        Me.GBoxNaglowek.Controls.Add(Me.TxtNrDokumentu)
        Me.GBoxNaglowek.Controls.Add(Me.LblOkres)
        Me.GBoxNaglowek.Controls.Add(Me.CboOkres)
        Me.GBoxNaglowek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxNaglowek.Location = New System.Drawing.Point(0, 0)
        Me.GBoxNaglowek.Name = "GBoxNaglowek"
        Me.GBoxNaglowek.Size = New System.Drawing.Size(783, 180)
        Me.GBoxNaglowek.TabIndex = 103
        Me.GBoxNaglowek.TabStop = False
        '
        'CboRachunekBankowy
        '
        Me.CboRachunekBankowy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRachunekBankowy.Location = New System.Drawing.Point(532, 92)
        Me.CboRachunekBankowy.Name = "CboRachunekBankowy"
        Me.CboRachunekBankowy.Size = New System.Drawing.Size(236, 24)
        Me.CboRachunekBankowy.TabIndex = 39
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(532, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 16)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Rachunek bankowy"
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(648, 143)
        Me.TxtKwota.MaxLength = 12
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(120, 22)
        Me.TxtKwota.TabIndex = 37
        Me.TxtKwota.Text = "0,00"
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblKwota
        '
        Me.LblKwota.Location = New System.Drawing.Point(686, 125)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(82, 14)
        Me.LblKwota.TabIndex = 36
        Me.LblKwota.Text = "Kwota"
        Me.LblKwota.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GBoxSep01
        '
        Me.GBoxSep01.Location = New System.Drawing.Point(511, 9)
        Me.GBoxSep01.Name = "GBoxSep01"
        Me.GBoxSep01.Size = New System.Drawing.Size(5, 165)
        Me.GBoxSep01.TabIndex = 31
        Me.GBoxSep01.TabStop = False
        '
        'LblSposobZaplaty
        '
        Me.LblSposobZaplaty.Location = New System.Drawing.Point(532, 18)
        Me.LblSposobZaplaty.Name = "LblSposobZaplaty"
        Me.LblSposobZaplaty.Size = New System.Drawing.Size(154, 14)
        Me.LblSposobZaplaty.TabIndex = 30
        Me.LblSposobZaplaty.Text = "Sposób zapłaty"
        '
        'CboSposobZaplaty
        '
        Me.CboSposobZaplaty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposobZaplaty.Location = New System.Drawing.Point(532, 37)
        Me.CboSposobZaplaty.Name = "CboSposobZaplaty"
        Me.CboSposobZaplaty.Size = New System.Drawing.Size(236, 24)
        Me.CboSposobZaplaty.TabIndex = 7
        '
        'LblTresc
        '
        Me.LblTresc.Location = New System.Drawing.Point(14, 74)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(332, 14)
        Me.LblTresc.TabIndex = 29
        Me.LblTresc.Text = "Treść"
        '
        'TxtTresc
        '
        Me.TxtTresc.Location = New System.Drawing.Point(14, 92)
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(481, 22)
        Me.TxtTresc.TabIndex = 6
        '
        'LblTerminPlatnosci
        '
        Me.LblTerminPlatnosci.Location = New System.Drawing.Point(532, 125)
        Me.LblTerminPlatnosci.Name = "LblTerminPlatnosci"
        Me.LblTerminPlatnosci.Size = New System.Drawing.Size(101, 14)
        Me.LblTerminPlatnosci.TabIndex = 28
        Me.LblTerminPlatnosci.Text = "Termin płatn."
        '
        'DtTerminPlatnosci
        '
        Me.DtTerminPlatnosci.CustomFormat = "yyyy-MM-dd"
        Me.DtTerminPlatnosci.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTerminPlatnosci.Location = New System.Drawing.Point(532, 143)
        Me.DtTerminPlatnosci.Name = "DtTerminPlatnosci"
        Me.DtTerminPlatnosci.Size = New System.Drawing.Size(101, 22)
        Me.DtTerminPlatnosci.TabIndex = 8
        Me.DtTerminPlatnosci.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.Location = New System.Drawing.Point(130, 18)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(105, 14)
        Me.LblDataDokumentu.TabIndex = 27
        Me.LblDataDokumentu.Text = "Data dokumentu"
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(130, 37)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(100, 22)
        Me.DtDataDokumentu.TabIndex = 2
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.Location = New System.Drawing.Point(245, 18)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(129, 14)
        Me.LblNrDokumentu.TabIndex = 24
        Me.LblNrDokumentu.Text = "Nr dokumentu"
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(245, 37)
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(250, 22)
        Me.TxtNrDokumentu.TabIndex = 3
        Me.TxtNrDokumentu.Tag = "DEFAULT"
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(14, 18)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(106, 14)
        Me.LblOkres.TabIndex = 20
        Me.LblOkres.Text = "Okres ksiegowy"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(14, 37)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(101, 24)
        Me.CboOkres.TabIndex = 1
        '
        'PnlLokPlWl
        '
        Me.PnlLokPlWl.Controls.Add(Me.GBoxLokal)
        Me.PnlLokPlWl.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlLokPlWl.Location = New System.Drawing.Point(0, 0)
        Me.PnlLokPlWl.Name = "PnlLokPlWl"
        Me.PnlLokPlWl.Size = New System.Drawing.Size(783, 74)
        Me.PnlLokPlWl.TabIndex = 1
        '
        'GBoxLokal
        '
        Me.GBoxLokal.Controls.Add(Me.LblSrcDok)
        Me.GBoxLokal.Controls.Add(Me.TxtSrcDok)
        Me.GBoxLokal.Controls.Add(Me.TxtKontrahent)
        Me.GBoxLokal.Controls.Add(Me.LblKontrahent)
        Me.GBoxLokal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxLokal.Location = New System.Drawing.Point(0, 0)
        Me.GBoxLokal.Name = "GBoxLokal"
        Me.GBoxLokal.Size = New System.Drawing.Size(783, 74)
        Me.GBoxLokal.TabIndex = 102
        Me.GBoxLokal.TabStop = False
        '
        'LblSrcDok
        '
        Me.LblSrcDok.AutoSize = True
        Me.LblSrcDok.Location = New System.Drawing.Point(533, 18)
        Me.LblSrcDok.Name = "LblSrcDok"
        Me.LblSrcDok.Size = New System.Drawing.Size(144, 16)
        Me.LblSrcDok.TabIndex = 32
        Me.LblSrcDok.Text = "Dokument korygowany"
        '
        'TxtSrcDok
        '
        Me.TxtSrcDok.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSrcDok.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtSrcDok.Location = New System.Drawing.Point(532, 37)
        Me.TxtSrcDok.Name = "TxtSrcDok"
        Me.TxtSrcDok.Size = New System.Drawing.Size(236, 23)
        Me.TxtSrcDok.TabIndex = 31
        Me.TxtSrcDok.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtKontrahent
        '
        Me.TxtKontrahent.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontrahent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontrahent.Location = New System.Drawing.Point(14, 37)
        Me.TxtKontrahent.Name = "TxtKontrahent"
        Me.TxtKontrahent.Size = New System.Drawing.Size(481, 23)
        Me.TxtKontrahent.TabIndex = 29
        Me.TxtKontrahent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblKontrahent
        '
        Me.LblKontrahent.Location = New System.Drawing.Point(14, 18)
        Me.LblKontrahent.Name = "LblKontrahent"
        Me.LblKontrahent.Size = New System.Drawing.Size(226, 14)
        Me.LblKontrahent.TabIndex = 28
        Me.LblKontrahent.Text = "Kontrahent"
        '
        'frmDokumentSprzedazyKorekta
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(783, 706)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDokumentSprzedazyKorekta"
        Me.Text = "Dokument sprzedaży korekta"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.PnlWinnoByc.ResumeLayout(False)
        Me.GBoxPozycje.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PnlBylo.ResumeLayout(False)
        Me.GBoxBylo.ResumeLayout(False)
        Me.PnlNagl.ResumeLayout(False)
        Me.GBoxNaglowek.ResumeLayout(False)
        Me.GBoxNaglowek.PerformLayout()
        Me.PnlLokPlWl.ResumeLayout(False)
        Me.GBoxLokal.ResumeLayout(False)
        Me.GBoxLokal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents ImgListListV As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuTowary As PVContextMenu
    Friend CtxMnuTowaryNew As PVContextMenu.CMenuItem
    Friend CtxMnuTowaryOpen As PVContextMenu.CMenuItem
    Friend CtxMnuTowarySep01 As PVContextMenu.CMenuItem
    Friend CtxMnuTowaryDelete As PVContextMenu.CMenuItem
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents PnlWinnoByc As System.Windows.Forms.Panel
    Friend WithEvents GBoxPozycje As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TBarTowary As System.Windows.Forms.ToolBar
    Friend WithEvents TBarTowaryNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarTowaryOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarTowarySep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarTowaryDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents ListVPozycjeMaByc As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlBylo As System.Windows.Forms.Panel
    Friend WithEvents GBoxBylo As System.Windows.Forms.GroupBox
    Friend WithEvents ListVPozycjeBylo As System.Windows.Forms.ListView
    Friend WithEvents CHListVPozycjeLp As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeTowar As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeIlosc As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeJm As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeCena As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeStawkaVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeWrNetto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeWrVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeWrBrutto As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlNagl As System.Windows.Forms.Panel
    Friend WithEvents GBoxNaglowek As System.Windows.Forms.GroupBox
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents GBoxSep01 As System.Windows.Forms.GroupBox
    Friend WithEvents LblSposobZaplaty As System.Windows.Forms.Label
    Friend WithEvents CboSposobZaplaty As System.Windows.Forms.ComboBox
    Friend WithEvents LblTresc As System.Windows.Forms.Label
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents LblTerminPlatnosci As System.Windows.Forms.Label
    Friend WithEvents DtTerminPlatnosci As PVDtPicker
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As PVDtPicker
    Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
    Friend WithEvents TxtNrDokumentu As System.Windows.Forms.TextBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents PnlLokPlWl As System.Windows.Forms.Panel
    Friend WithEvents GBoxLokal As System.Windows.Forms.GroupBox
    Friend WithEvents LblSrcDok As System.Windows.Forms.Label
    Friend WithEvents TxtSrcDok As System.Windows.Forms.Label
    Friend WithEvents TxtKontrahent As System.Windows.Forms.Label
    Friend WithEvents LblKontrahent As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CboRachunekBankowy As System.Windows.Forms.ComboBox
End Class
