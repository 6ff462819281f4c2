Imports PVWindowsApp

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentMagazynowy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentMagazynowy))
        Me.PnlMain = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox
        Me.ChkZatwierdzony = New System.Windows.Forms.CheckBox
        Me.TxtRazemIlosc = New System.Windows.Forms.TextBox
        Me.TxtWrDokumentuVat = New System.Windows.Forms.TextBox
        Me.TxtWrDokumentuBrutto = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TBarTowary = New System.Windows.Forms.ToolBar
        Me.TBarTowaryNew = New System.Windows.Forms.ToolBarButton
        Me.TBarTowaryOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarTowarySep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarTowaryDelete = New System.Windows.Forms.ToolBarButton
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.LblTresc = New System.Windows.Forms.Label
        Me.ListVPozycje = New System.Windows.Forms.ListView
        Me.CHListVPozycjeLp = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeTowar = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeIlosc = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeJm = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeCena = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeStawkaVat = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeWrNetto = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeWrVat = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeWrBrutto = New System.Windows.Forms.ColumnHeader
        Me.CtxMnuTowary = New PVWindowsApp.PVContextMenu
        Me.CtxMnuTowaryNew = New PVWindowsApp.PVContextMenu.CMenuItem
        Me.CtxMnuTowaryOpen = New PVWindowsApp.PVContextMenu.CMenuItem
        Me.CtxMnuTowarySep01 = New PVWindowsApp.PVContextMenu.CMenuItem
        Me.CtxMnuTowaryDelete = New PVWindowsApp.PVContextMenu.CMenuItem
        Me.ImgListListV = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtWrDokumentuNetto = New System.Windows.Forms.TextBox
        Me.TxtTresc = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.BtAutoDokument = New System.Windows.Forms.Button
        Me.CtxMnuBtAutoDokument = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.BtPrint = New System.Windows.Forms.Button
        Me.PnlTop = New System.Windows.Forms.Panel
        Me.GBoxKontrahent = New System.Windows.Forms.GroupBox
        Me.BtEmail = New System.Windows.Forms.Button
        Me.LblKontrahentTelefon = New System.Windows.Forms.Label
        Me.TxtKontrahentTelefon = New System.Windows.Forms.TextBox
        Me.LblKontrahentNip = New System.Windows.Forms.Label
        Me.TxtKontrahentNip = New System.Windows.Forms.TextBox
        Me.LblKontrahentAdres = New System.Windows.Forms.Label
        Me.TxtKontrahentAdres = New System.Windows.Forms.TextBox
        Me.TxtKontrahentNazwa = New PVWindowsApp.PVTextBoxCombo
        Me.BtKontrahent = New System.Windows.Forms.Button
        Me.LblKontrahentNazwa = New System.Windows.Forms.Label
        Me.GBoxDokument = New System.Windows.Forms.GroupBox
        Me.TxtNazwaKontaPrzeciw = New System.Windows.Forms.TextBox
        Me.LblKontoKosztow = New System.Windows.Forms.Label
        Me.PVCboKontoKosztow = New PVWindowsApp.PVComboBoxList
        Me.CboMagazyn2 = New System.Windows.Forms.ComboBox
        Me.LblMagazyn2 = New System.Windows.Forms.Label
        Me.LblDataDokumentuDostawy = New System.Windows.Forms.Label
        Me.CboMagazyn = New System.Windows.Forms.ComboBox
        Me.LblNrDokumentuDostawy = New System.Windows.Forms.Label
        Me.LblMagazyn = New System.Windows.Forms.Label
        Me.TxtNrDokumentuDostawy = New System.Windows.Forms.TextBox
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.DtDataDokumentu = New PVWindowsApp.PVDtPicker
        Me.LblDataDokumentu = New System.Windows.Forms.Label
        Me.DtDataDokumentuDostawy = New PVWindowsApp.PVDtPicker
        Me.PanelFill.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GBoxPozycje.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.CtxMnuBtAutoDokument.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxKontrahent.SuspendLayout()
        Me.GBoxDokument.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(1039, 633)
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.Panel2)
        Me.PnlMain.Controls.Add(Me.PnlTop)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(1039, 633)
        Me.PnlMain.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 201)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1039, 432)
        Me.Panel2.TabIndex = 108
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GBoxPozycje)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1039, 391)
        Me.Panel3.TabIndex = 109
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.Add(Me.ChkZatwierdzony)
        Me.GBoxPozycje.Controls.Add(Me.TxtRazemIlosc)
        Me.GBoxPozycje.Controls.Add(Me.TxtWrDokumentuVat)
        Me.GBoxPozycje.Controls.Add(Me.TxtWrDokumentuBrutto)
        Me.GBoxPozycje.Controls.Add(Me.Panel4)
        Me.GBoxPozycje.Controls.Add(Me.LblTresc)
        Me.GBoxPozycje.Controls.Add(Me.ListVPozycje)
        Me.GBoxPozycje.Controls.Add(Me.TxtWrDokumentuNetto)
        Me.GBoxPozycje.Controls.Add(Me.TxtTresc)
        Me.GBoxPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxPozycje.Location = New System.Drawing.Point(0, 0)
        Me.GBoxPozycje.Name = "GBoxPozycje"
        Me.GBoxPozycje.Size = New System.Drawing.Size(1039, 391)
        Me.GBoxPozycje.TabIndex = 107
        Me.GBoxPozycje.TabStop = False
        Me.GBoxPozycje.Text = "Pozycje"
        '
        'ChkZatwierdzony
        '
        Me.ChkZatwierdzony.AutoSize = True
        Me.ChkZatwierdzony.Location = New System.Drawing.Point(14, 364)
        Me.ChkZatwierdzony.Name = "ChkZatwierdzony"
        Me.ChkZatwierdzony.Size = New System.Drawing.Size(114, 21)
        Me.ChkZatwierdzony.TabIndex = 43
        Me.ChkZatwierdzony.Text = "Zatwierdzony"
        Me.ChkZatwierdzony.UseVisualStyleBackColor = True
        '
        'TxtRazemIlosc
        '
        Me.TxtRazemIlosc.Enabled = False
        Me.TxtRazemIlosc.Location = New System.Drawing.Point(353, 362)
        Me.TxtRazemIlosc.MaxLength = 12
        Me.TxtRazemIlosc.Name = "TxtRazemIlosc"
        Me.TxtRazemIlosc.Size = New System.Drawing.Size(85, 22)
        Me.TxtRazemIlosc.TabIndex = 40
        Me.TxtRazemIlosc.Text = "0,00"
        Me.TxtRazemIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtWrDokumentuVat
        '
        Me.TxtWrDokumentuVat.Enabled = False
        Me.TxtWrDokumentuVat.Location = New System.Drawing.Point(787, 362)
        Me.TxtWrDokumentuVat.MaxLength = 12
        Me.TxtWrDokumentuVat.Name = "TxtWrDokumentuVat"
        Me.TxtWrDokumentuVat.Size = New System.Drawing.Size(94, 22)
        Me.TxtWrDokumentuVat.TabIndex = 39
        Me.TxtWrDokumentuVat.Text = "0,00"
        Me.TxtWrDokumentuVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtWrDokumentuBrutto
        '
        Me.TxtWrDokumentuBrutto.Enabled = False
        Me.TxtWrDokumentuBrutto.Location = New System.Drawing.Point(887, 362)
        Me.TxtWrDokumentuBrutto.MaxLength = 12
        Me.TxtWrDokumentuBrutto.Name = "TxtWrDokumentuBrutto"
        Me.TxtWrDokumentuBrutto.Size = New System.Drawing.Size(110, 22)
        Me.TxtWrDokumentuBrutto.TabIndex = 38
        Me.TxtWrDokumentuBrutto.Text = "0,00"
        Me.TxtWrDokumentuBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TBarTowary)
        Me.Panel4.Location = New System.Drawing.Point(14, 18)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(240, 33)
        Me.Panel4.TabIndex = 10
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
        Me.TBarTowaryNew.ToolTipText = "Dodaj towar"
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
        'LblTresc
        '
        Me.LblTresc.Location = New System.Drawing.Point(358, 18)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(132, 20)
        Me.LblTresc.TabIndex = 29
        Me.LblTresc.Text = "Treść / opis / uwagi"
        Me.LblTresc.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVPozycjeLp, Me.CHListVPozycjeTowar, Me.CHListVPozycjeIlosc, Me.CHListVPozycjeJm, Me.CHListVPozycjeCena, Me.CHListVPozycjeStawkaVat, Me.CHListVPozycjeWrNetto, Me.CHListVPozycjeWrVat, Me.CHListVPozycjeWrBrutto})
        Me.ListVPozycje.ContextMenu = Me.CtxMnuTowary
        Me.ListVPozycje.FullRowSelect = True
        Me.ListVPozycje.HideSelection = False
        Me.ListVPozycje.Location = New System.Drawing.Point(14, 51)
        Me.ListVPozycje.MultiSelect = False
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(1009, 305)
        Me.ListVPozycje.SmallImageList = Me.ImgListListV
        Me.ListVPozycje.TabIndex = 8
        Me.ListVPozycje.Tag = ""
        Me.ListVPozycje.UseCompatibleStateImageBehavior = False
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'CHListVPozycjeLp
        '
        Me.CHListVPozycjeLp.Text = "Lp"
        Me.CHListVPozycjeLp.Width = 40
        '
        'CHListVPozycjeTowar
        '
        Me.CHListVPozycjeTowar.Text = "Nazwa Towaru"
        Me.CHListVPozycjeTowar.Width = 300
        '
        'CHListVPozycjeIlosc
        '
        Me.CHListVPozycjeIlosc.Text = "Ilość"
        Me.CHListVPozycjeIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeIlosc.Width = 80
        '
        'CHListVPozycjeJm
        '
        Me.CHListVPozycjeJm.Text = "J.m."
        Me.CHListVPozycjeJm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHListVPozycjeJm.Width = 80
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
        Me.CHListVPozycjeStawkaVat.Width = 80
        '
        'CHListVPozycjeWrNetto
        '
        Me.CHListVPozycjeWrNetto.Text = "Wart. netto"
        Me.CHListVPozycjeWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeWrNetto.Width = 110
        '
        'CHListVPozycjeWrVat
        '
        Me.CHListVPozycjeWrVat.Text = "Wart. vat"
        Me.CHListVPozycjeWrVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeWrVat.Width = 100
        '
        'CHListVPozycjeWrBrutto
        '
        Me.CHListVPozycjeWrBrutto.Text = "Wart. brutto"
        Me.CHListVPozycjeWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeWrBrutto.Width = 110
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
        'ImgListListV
        '
        Me.ImgListListV.ImageStream = CType(resources.GetObject("ImgListListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListListV.Images.SetKeyName(0, "")
        '
        'TxtWrDokumentuNetto
        '
        Me.TxtWrDokumentuNetto.Enabled = False
        Me.TxtWrDokumentuNetto.Location = New System.Drawing.Point(671, 362)
        Me.TxtWrDokumentuNetto.MaxLength = 12
        Me.TxtWrDokumentuNetto.Name = "TxtWrDokumentuNetto"
        Me.TxtWrDokumentuNetto.Size = New System.Drawing.Size(110, 22)
        Me.TxtWrDokumentuNetto.TabIndex = 37
        Me.TxtWrDokumentuNetto.Text = "0,00"
        Me.TxtWrDokumentuNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtTresc
        '
        Me.TxtTresc.Location = New System.Drawing.Point(496, 18)
        Me.TxtTresc.MaxLength = 250
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(527, 22)
        Me.TxtTresc.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtAutoDokument)
        Me.Panel1.Controls.Add(Me.BtPrint)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 391)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1039, 41)
        Me.Panel1.TabIndex = 108
        '
        'BtAutoDokument
        '
        Me.BtAutoDokument.ContextMenuStrip = Me.CtxMnuBtAutoDokument
        Me.BtAutoDokument.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.BtAutoDokument.ImageIndex = 3
        Me.BtAutoDokument.ImageList = Me.ImgListBt
        Me.BtAutoDokument.Location = New System.Drawing.Point(112, 6)
        Me.BtAutoDokument.Name = "BtAutoDokument"
        Me.BtAutoDokument.Size = New System.Drawing.Size(133, 29)
        Me.BtAutoDokument.TabIndex = 1
        Me.BtAutoDokument.Tag = "AUTODOKUMENT"
        Me.BtAutoDokument.Text = "Dokument"
        Me.BtAutoDokument.UseVisualStyleBackColor = True
        '
        'CtxMnuBtAutoDokument
        '
        Me.CtxMnuBtAutoDokument.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuBtAutoDokument.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.CtxMnuBtAutoDokument.Name = "CtxMnuBtAutoDokument"
        Me.CtxMnuBtAutoDokument.Size = New System.Drawing.Size(214, 28)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(213, 24)
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "SendMail.ico")
        Me.ImgListBt.Images.SetKeyName(2, "Print16.ico")
        Me.ImgListBt.Images.SetKeyName(3, "NewZapis.ico")
        '
        'BtPrint
        '
        Me.BtPrint.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.BtPrint.ImageIndex = 2
        Me.BtPrint.ImageList = Me.ImgListBt
        Me.BtPrint.Location = New System.Drawing.Point(14, 6)
        Me.BtPrint.Name = "BtPrint"
        Me.BtPrint.Size = New System.Drawing.Size(92, 29)
        Me.BtPrint.TabIndex = 0
        Me.BtPrint.Tag = "PRINT"
        Me.BtPrint.Text = "    &Drukuj"
        Me.BtPrint.UseVisualStyleBackColor = True
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxKontrahent)
        Me.PnlTop.Controls.Add(Me.GBoxDokument)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(1039, 201)
        Me.PnlTop.TabIndex = 107
        '
        'GBoxKontrahent
        '
        Me.GBoxKontrahent.Controls.Add(Me.BtEmail)
        Me.GBoxKontrahent.Controls.Add(Me.LblKontrahentTelefon)
        Me.GBoxKontrahent.Controls.Add(Me.TxtKontrahentTelefon)
        Me.GBoxKontrahent.Controls.Add(Me.LblKontrahentNip)
        Me.GBoxKontrahent.Controls.Add(Me.TxtKontrahentNip)
        Me.GBoxKontrahent.Controls.Add(Me.LblKontrahentAdres)
        Me.GBoxKontrahent.Controls.Add(Me.TxtKontrahentAdres)
        Me.GBoxKontrahent.Controls.Add(Me.TxtKontrahentNazwa)
        Me.GBoxKontrahent.Controls.Add(Me.BtKontrahent)
        Me.GBoxKontrahent.Controls.Add(Me.LblKontrahentNazwa)
        Me.GBoxKontrahent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxKontrahent.Location = New System.Drawing.Point(555, 0)
        Me.GBoxKontrahent.Name = "GBoxKontrahent"
        Me.GBoxKontrahent.Size = New System.Drawing.Size(484, 201)
        Me.GBoxKontrahent.TabIndex = 105
        Me.GBoxKontrahent.TabStop = False
        Me.GBoxKontrahent.Text = "Kontrahent"
        '
        'BtEmail
        '
        Me.BtEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtEmail.ImageIndex = 1
        Me.BtEmail.ImageList = Me.ImgListBt
        Me.BtEmail.Location = New System.Drawing.Point(356, 146)
        Me.BtEmail.Name = "BtEmail"
        Me.BtEmail.Size = New System.Drawing.Size(110, 30)
        Me.BtEmail.TabIndex = 46
        Me.BtEmail.Text = "E-mail"
        Me.BtEmail.UseVisualStyleBackColor = True
        '
        'LblKontrahentTelefon
        '
        Me.LblKontrahentTelefon.Location = New System.Drawing.Point(12, 126)
        Me.LblKontrahentTelefon.Name = "LblKontrahentTelefon"
        Me.LblKontrahentTelefon.Size = New System.Drawing.Size(192, 21)
        Me.LblKontrahentTelefon.TabIndex = 45
        Me.LblKontrahentTelefon.Text = "Telefon, fax"
        Me.LblKontrahentTelefon.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtKontrahentTelefon
        '
        Me.TxtKontrahentTelefon.Location = New System.Drawing.Point(15, 150)
        Me.TxtKontrahentTelefon.MaxLength = 50
        Me.TxtKontrahentTelefon.Name = "TxtKontrahentTelefon"
        Me.TxtKontrahentTelefon.Size = New System.Drawing.Size(333, 22)
        Me.TxtKontrahentTelefon.TabIndex = 44
        Me.TxtKontrahentTelefon.Tag = ""
        '
        'LblKontrahentNip
        '
        Me.LblKontrahentNip.Location = New System.Drawing.Point(353, 72)
        Me.LblKontrahentNip.Name = "LblKontrahentNip"
        Me.LblKontrahentNip.Size = New System.Drawing.Size(115, 21)
        Me.LblKontrahentNip.TabIndex = 43
        Me.LblKontrahentNip.Text = "NIP"
        Me.LblKontrahentNip.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtKontrahentNip
        '
        Me.TxtKontrahentNip.Location = New System.Drawing.Point(354, 96)
        Me.TxtKontrahentNip.MaxLength = 50
        Me.TxtKontrahentNip.Name = "TxtKontrahentNip"
        Me.TxtKontrahentNip.Size = New System.Drawing.Size(114, 22)
        Me.TxtKontrahentNip.TabIndex = 9
        Me.TxtKontrahentNip.Tag = ""
        '
        'LblKontrahentAdres
        '
        Me.LblKontrahentAdres.Location = New System.Drawing.Point(12, 72)
        Me.LblKontrahentAdres.Name = "LblKontrahentAdres"
        Me.LblKontrahentAdres.Size = New System.Drawing.Size(192, 21)
        Me.LblKontrahentAdres.TabIndex = 41
        Me.LblKontrahentAdres.Text = "Adres"
        Me.LblKontrahentAdres.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtKontrahentAdres
        '
        Me.TxtKontrahentAdres.Location = New System.Drawing.Point(15, 96)
        Me.TxtKontrahentAdres.MaxLength = 50
        Me.TxtKontrahentAdres.Name = "TxtKontrahentAdres"
        Me.TxtKontrahentAdres.Size = New System.Drawing.Size(333, 22)
        Me.TxtKontrahentAdres.TabIndex = 8
        Me.TxtKontrahentAdres.Tag = ""
        '
        'TxtKontrahentNazwa
        '
        Me.TxtKontrahentNazwa.ListVHeight = 300
        Me.TxtKontrahentNazwa.Location = New System.Drawing.Point(15, 42)
        Me.TxtKontrahentNazwa.Name = "TxtKontrahentNazwa"
        Me.TxtKontrahentNazwa.SelectedItem = Nothing
        Me.TxtKontrahentNazwa.Size = New System.Drawing.Size(418, 22)
        Me.TxtKontrahentNazwa.TabIndex = 6
        '
        'BtKontrahent
        '
        Me.BtKontrahent.ImageIndex = 0
        Me.BtKontrahent.ImageList = Me.ImgListBt
        Me.BtKontrahent.Location = New System.Drawing.Point(439, 40)
        Me.BtKontrahent.Name = "BtKontrahent"
        Me.BtKontrahent.Size = New System.Drawing.Size(29, 26)
        Me.BtKontrahent.TabIndex = 0
        Me.BtKontrahent.TabStop = False
        Me.BtKontrahent.Tag = "BTKONTRAHENT"
        '
        'LblKontrahentNazwa
        '
        Me.LblKontrahentNazwa.Location = New System.Drawing.Point(12, 22)
        Me.LblKontrahentNazwa.Name = "LblKontrahentNazwa"
        Me.LblKontrahentNazwa.Size = New System.Drawing.Size(226, 14)
        Me.LblKontrahentNazwa.TabIndex = 28
        Me.LblKontrahentNazwa.Text = "Nazwa"
        '
        'GBoxDokument
        '
        Me.GBoxDokument.Controls.Add(Me.TxtNazwaKontaPrzeciw)
        Me.GBoxDokument.Controls.Add(Me.LblKontoKosztow)
        Me.GBoxDokument.Controls.Add(Me.PVCboKontoKosztow)
        Me.GBoxDokument.Controls.Add(Me.CboMagazyn2)
        Me.GBoxDokument.Controls.Add(Me.LblMagazyn2)
        Me.GBoxDokument.Controls.Add(Me.LblDataDokumentuDostawy)
        Me.GBoxDokument.Controls.Add(Me.CboMagazyn)
        Me.GBoxDokument.Controls.Add(Me.LblNrDokumentuDostawy)
        Me.GBoxDokument.Controls.Add(Me.LblMagazyn)
        Me.GBoxDokument.Controls.Add(Me.TxtNrDokumentuDostawy)
        Me.GBoxDokument.Controls.Add(Me.CboOkres)
        Me.GBoxDokument.Controls.Add(Me.LblOkres)
        Me.GBoxDokument.Controls.Add(Me.DtDataDokumentu)
        Me.GBoxDokument.Controls.Add(Me.LblDataDokumentu)
        Me.GBoxDokument.Controls.Add(Me.DtDataDokumentuDostawy)
        Me.GBoxDokument.Dock = System.Windows.Forms.DockStyle.Left
        Me.GBoxDokument.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDokument.Name = "GBoxDokument"
        Me.GBoxDokument.Size = New System.Drawing.Size(555, 201)
        Me.GBoxDokument.TabIndex = 104
        Me.GBoxDokument.TabStop = False
        Me.GBoxDokument.Text = "Dokument"
        '
        'TxtNazwaKontaPrzeciw
        '
        Me.TxtNazwaKontaPrzeciw.Location = New System.Drawing.Point(149, 150)
        Me.TxtNazwaKontaPrzeciw.MaxLength = 50
        Me.TxtNazwaKontaPrzeciw.Name = "TxtNazwaKontaPrzeciw"
        Me.TxtNazwaKontaPrzeciw.Size = New System.Drawing.Size(392, 22)
        Me.TxtNazwaKontaPrzeciw.TabIndex = 45
        Me.TxtNazwaKontaPrzeciw.Tag = ""
        '
        'LblKontoKosztow
        '
        Me.LblKontoKosztow.Location = New System.Drawing.Point(11, 126)
        Me.LblKontoKosztow.Name = "LblKontoKosztow"
        Me.LblKontoKosztow.Size = New System.Drawing.Size(176, 21)
        Me.LblKontoKosztow.TabIndex = 44
        Me.LblKontoKosztow.Text = "Klasyfikacja kosztów"
        Me.LblKontoKosztow.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'PVCboKontoKosztow
        '
        Me.PVCboKontoKosztow.ListVHeight = 150
        Me.PVCboKontoKosztow.Location = New System.Drawing.Point(14, 150)
        Me.PVCboKontoKosztow.Name = "PVCboKontoKosztow"
        Me.PVCboKontoKosztow.SelectedItem = Nothing
        Me.PVCboKontoKosztow.Size = New System.Drawing.Size(129, 22)
        Me.PVCboKontoKosztow.TabIndex = 43
        '
        'CboMagazyn2
        '
        Me.CboMagazyn2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMagazyn2.Location = New System.Drawing.Point(391, 42)
        Me.CboMagazyn2.Name = "CboMagazyn2"
        Me.CboMagazyn2.Size = New System.Drawing.Size(150, 24)
        Me.CboMagazyn2.TabIndex = 3
        '
        'LblMagazyn2
        '
        Me.LblMagazyn2.Location = New System.Drawing.Point(389, 20)
        Me.LblMagazyn2.Name = "LblMagazyn2"
        Me.LblMagazyn2.Size = New System.Drawing.Size(152, 19)
        Me.LblMagazyn2.TabIndex = 42
        Me.LblMagazyn2.Text = "Magazyn"
        Me.LblMagazyn2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblDataDokumentuDostawy
        '
        Me.LblDataDokumentuDostawy.Location = New System.Drawing.Point(232, 74)
        Me.LblDataDokumentuDostawy.Name = "LblDataDokumentuDostawy"
        Me.LblDataDokumentuDostawy.Size = New System.Drawing.Size(114, 19)
        Me.LblDataDokumentuDostawy.TabIndex = 40
        Me.LblDataDokumentuDostawy.Text = "Data dow. dost."
        Me.LblDataDokumentuDostawy.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboMagazyn
        '
        Me.CboMagazyn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMagazyn.Location = New System.Drawing.Point(235, 42)
        Me.CboMagazyn.Name = "CboMagazyn"
        Me.CboMagazyn.Size = New System.Drawing.Size(150, 24)
        Me.CboMagazyn.TabIndex = 3
        '
        'LblNrDokumentuDostawy
        '
        Me.LblNrDokumentuDostawy.Location = New System.Drawing.Point(11, 72)
        Me.LblNrDokumentuDostawy.Name = "LblNrDokumentuDostawy"
        Me.LblNrDokumentuDostawy.Size = New System.Drawing.Size(176, 21)
        Me.LblNrDokumentuDostawy.TabIndex = 39
        Me.LblNrDokumentuDostawy.Text = "Nr dowodu dostawy"
        Me.LblNrDokumentuDostawy.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblMagazyn
        '
        Me.LblMagazyn.Location = New System.Drawing.Point(233, 20)
        Me.LblMagazyn.Name = "LblMagazyn"
        Me.LblMagazyn.Size = New System.Drawing.Size(152, 19)
        Me.LblMagazyn.TabIndex = 30
        Me.LblMagazyn.Text = "Magazyn"
        Me.LblMagazyn.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNrDokumentuDostawy
        '
        Me.TxtNrDokumentuDostawy.Location = New System.Drawing.Point(14, 96)
        Me.TxtNrDokumentuDostawy.MaxLength = 50
        Me.TxtNrDokumentuDostawy.Name = "TxtNrDokumentuDostawy"
        Me.TxtNrDokumentuDostawy.Size = New System.Drawing.Size(212, 22)
        Me.TxtNrDokumentuDostawy.TabIndex = 4
        Me.TxtNrDokumentuDostawy.Tag = ""
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(14, 42)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(101, 24)
        Me.CboOkres.TabIndex = 0
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(14, 23)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(106, 14)
        Me.LblOkres.TabIndex = 20
        Me.LblOkres.Text = "Okres ksiegowy"
        Me.LblOkres.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(121, 42)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(105, 22)
        Me.DtDataDokumentu.TabIndex = 1
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.Location = New System.Drawing.Point(121, 23)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(105, 14)
        Me.LblDataDokumentu.TabIndex = 27
        Me.LblDataDokumentu.Text = "Data dok."
        Me.LblDataDokumentu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataDokumentuDostawy
        '
        Me.DtDataDokumentuDostawy.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentuDostawy.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentuDostawy.Location = New System.Drawing.Point(235, 96)
        Me.DtDataDokumentuDostawy.Name = "DtDataDokumentuDostawy"
        Me.DtDataDokumentuDostawy.Size = New System.Drawing.Size(101, 22)
        Me.DtDataDokumentuDostawy.TabIndex = 5
        Me.DtDataDokumentuDostawy.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'frmDokumentMagazynowy
        '
        Me.ClientSize = New System.Drawing.Size(1039, 670)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDokumentMagazynowy"
        Me.Text = "Dokument magazynowy"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GBoxPozycje.ResumeLayout(False)
        Me.GBoxPozycje.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.CtxMnuBtAutoDokument.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxKontrahent.ResumeLayout(False)
        Me.GBoxKontrahent.PerformLayout()
        Me.GBoxDokument.ResumeLayout(False)
        Me.GBoxDokument.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents ImgListListV As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuTowary As PVWindowsApp.PVContextMenu
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend CtxMnuTowaryNew As PVWindowsApp.PVContextMenu.CMenuItem
    Friend CtxMnuTowaryOpen As PVWindowsApp.PVContextMenu.CMenuItem
    Friend CtxMnuTowarySep01 As PVWindowsApp.PVContextMenu.CMenuItem
    Friend CtxMnuTowaryDelete As PVWindowsApp.PVContextMenu.CMenuItem
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents LblMagazyn As System.Windows.Forms.Label
    Friend WithEvents CboMagazyn As System.Windows.Forms.ComboBox
    Friend WithEvents DtDataDokumentuDostawy As PVWindowsApp.PVDtPicker
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As PVWindowsApp.PVDtPicker
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxDokument As System.Windows.Forms.GroupBox
    Friend WithEvents LblKontrahentNazwa As System.Windows.Forms.Label
    Friend WithEvents BtKontrahent As System.Windows.Forms.Button
    Friend WithEvents LblDataDokumentuDostawy As System.Windows.Forms.Label
    Friend WithEvents LblNrDokumentuDostawy As System.Windows.Forms.Label
    Friend WithEvents TxtNrDokumentuDostawy As System.Windows.Forms.TextBox
    Friend WithEvents TxtKontrahentNazwa As PVWindowsApp.PVTextBoxCombo
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxKontrahent As System.Windows.Forms.GroupBox
    Friend WithEvents LblKontrahentAdres As System.Windows.Forms.Label
    Friend WithEvents TxtKontrahentAdres As System.Windows.Forms.TextBox
    Friend WithEvents LblKontrahentNip As System.Windows.Forms.Label
    Friend WithEvents TxtKontrahentNip As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LblKontrahentTelefon As System.Windows.Forms.Label
    Friend WithEvents TxtKontrahentTelefon As System.Windows.Forms.TextBox
    Friend WithEvents BtEmail As System.Windows.Forms.Button
    Friend WithEvents CboMagazyn2 As System.Windows.Forms.ComboBox
    Friend WithEvents LblMagazyn2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GBoxPozycje As System.Windows.Forms.GroupBox
    Friend WithEvents ChkZatwierdzony As System.Windows.Forms.CheckBox
    Friend WithEvents TxtRazemIlosc As System.Windows.Forms.TextBox
    Friend WithEvents TxtWrDokumentuVat As System.Windows.Forms.TextBox
    Friend WithEvents TxtWrDokumentuBrutto As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TBarTowary As System.Windows.Forms.ToolBar
    Friend WithEvents TBarTowaryNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarTowaryOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarTowarySep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarTowaryDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents LblTresc As System.Windows.Forms.Label
    Friend WithEvents ListVPozycje As System.Windows.Forms.ListView
    Friend WithEvents CHListVPozycjeLp As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeTowar As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeIlosc As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeJm As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeCena As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeStawkaVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeWrNetto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeWrVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeWrBrutto As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtWrDokumentuNetto As System.Windows.Forms.TextBox
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtPrint As System.Windows.Forms.Button
    Friend WithEvents BtAutoDokument As System.Windows.Forms.Button
    Friend WithEvents CtxMnuBtAutoDokument As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PVCboKontoKosztow As PVComboBoxList
    Friend WithEvents LblKontoKosztow As Label
    Friend WithEvents TxtNazwaKontaPrzeciw As TextBox
End Class
