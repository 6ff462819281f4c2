<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmDokumentSprzedazy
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentSprzedazy))
        Me.ImgListListV = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuTowary = New torlerel.PVContextMenu
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuTowaryNew = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTowaryOpen = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTowarySep01 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTowaryDelete = New torlerel.PVContextMenu.CMenuItem
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlMain = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox
        Me.ChkZatwierdzony = New System.Windows.Forms.CheckBox
        Me.TxtWrDokumentuVat = New System.Windows.Forms.TextBox
        Me.TxtWrDokumentuBrutto = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TBarTowary = New System.Windows.Forms.ToolBar
        Me.TBarTowaryNew = New System.Windows.Forms.ToolBarButton
        Me.TBarTowaryOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarTowarySep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarTowaryDelete = New System.Windows.Forms.ToolBarButton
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
        Me.TxtWrDokumentuNetto = New System.Windows.Forms.TextBox
        Me.TxtTresc = New System.Windows.Forms.TextBox
        Me.PnlButtons = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtKsefNumber = New System.Windows.Forms.TextBox
        Me.BtAutoDokument = New System.Windows.Forms.Button
        Me.BtPrint = New System.Windows.Forms.Button
        Me.PnlTop = New System.Windows.Forms.Panel
        Me.PnlTopRight = New System.Windows.Forms.Panel
        Me.TabDok = New System.Windows.Forms.TabControl
        Me.TabDokDokumentSprz = New System.Windows.Forms.TabPage
        Me.GBoxDokument = New System.Windows.Forms.GroupBox
        Me.ChkMpp = New System.Windows.Forms.CheckBox
        Me.DtDataSprzedazy = New torlerel.PVDtPicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.CboRachunekBankowy = New System.Windows.Forms.ComboBox
        Me.LblRachunekBankowy = New System.Windows.Forms.Label
        Me.DtTerminPlatnosci = New torlerel.PVDtPicker
        Me.LblTerminPlatnosci = New System.Windows.Forms.Label
        Me.CboSposobZaplaty = New System.Windows.Forms.ComboBox
        Me.LblSposobZaplaty = New System.Windows.Forms.Label
        Me.CboMagazyn = New System.Windows.Forms.ComboBox
        Me.LblMagazyn = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.DtDataDokumentu = New torlerel.PVDtPicker
        Me.LblDataDokumentu = New System.Windows.Forms.Label
        Me.TabDokDokumentyMagazynowe = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ListVDokumentyMagazynowe = New System.Windows.Forms.ListView
        Me.CHDokMagNr = New System.Windows.Forms.ColumnHeader
        Me.CHDokMagData = New System.Windows.Forms.ColumnHeader
        Me.CHDokMagTresc = New System.Windows.Forms.ColumnHeader
        Me.PnlTopLeft = New System.Windows.Forms.Panel
        Me.TabKontrahent = New System.Windows.Forms.TabControl
        Me.TabKontrahentKontrahent = New System.Windows.Forms.TabPage
        Me.GBoxKontrahent = New System.Windows.Forms.GroupBox
        Me.BtEmail = New System.Windows.Forms.Button
        Me.LblKontrahentTelefon = New System.Windows.Forms.Label
        Me.TxtKontrahentTelefon = New System.Windows.Forms.TextBox
        Me.LblKontrahentNip = New System.Windows.Forms.Label
        Me.TxtKontrahentNip = New System.Windows.Forms.TextBox
        Me.LblKontrahentAdres = New System.Windows.Forms.Label
        Me.TxtKontrahentAdres = New System.Windows.Forms.TextBox
        Me.TxtCboKontrahentNazwa = New torlerel.PVTextBoxCombo
        Me.BtKontrahent = New System.Windows.Forms.Button
        Me.LblKontrahentNazwa = New System.Windows.Forms.Label
        Me.TabKontrahentOdbiorca = New System.Windows.Forms.TabPage
        Me.GBoxOdbiorca = New System.Windows.Forms.GroupBox
        Me.BtOdbiorcaEmail = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtOdbiorcaTelefon = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtOdbiorcaNip = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtOdbiorcaAdres = New System.Windows.Forms.TextBox
        Me.TxtCboOdbiorcaNazwa = New torlerel.PVTextBoxCombo
        Me.BtOdbiorca = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.ChkOkresFa = New System.Windows.Forms.CheckBox
        Me.DtDataDo = New torlerel.PVDtPicker
        Me.DtDataOd = New torlerel.PVDtPicker
        Me.PanelFill.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GBoxPozycje.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PnlButtons.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.PnlTopRight.SuspendLayout()
        Me.TabDok.SuspendLayout()
        Me.TabDokDokumentSprz.SuspendLayout()
        Me.GBoxDokument.SuspendLayout()
        Me.TabDokDokumentyMagazynowe.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PnlTopLeft.SuspendLayout()
        Me.TabKontrahent.SuspendLayout()
        Me.TabKontrahentKontrahent.SuspendLayout()
        Me.GBoxKontrahent.SuspendLayout()
        Me.TabKontrahentOdbiorca.SuspendLayout()
        Me.GBoxOdbiorca.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(1038, 685)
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
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "SendMail.ico")
        Me.ImgListBt.Images.SetKeyName(2, "Print16.ico")
        Me.ImgListBt.Images.SetKeyName(3, "NewZapis.ico")
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.Panel2)
        Me.PnlMain.Controls.Add(Me.PnlTop)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(1038, 685)
        Me.PnlMain.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.PnlButtons)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 245)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1038, 440)
        Me.Panel2.TabIndex = 108
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GBoxPozycje)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1038, 397)
        Me.Panel3.TabIndex = 109
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.Add(Me.ChkZatwierdzony)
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
        Me.GBoxPozycje.Size = New System.Drawing.Size(1038, 397)
        Me.GBoxPozycje.TabIndex = 107
        Me.GBoxPozycje.TabStop = False
        Me.GBoxPozycje.Text = "Pozycje"
        '
        'ChkZatwierdzony
        '
        Me.ChkZatwierdzony.AutoSize = True
        Me.ChkZatwierdzony.Location = New System.Drawing.Point(14, 364)
        Me.ChkZatwierdzony.Name = "ChkZatwierdzony"
        Me.ChkZatwierdzony.Size = New System.Drawing.Size(108, 20)
        Me.ChkZatwierdzony.TabIndex = 43
        Me.ChkZatwierdzony.TabStop = False
        Me.ChkZatwierdzony.Text = "Zatwierdzony"
        Me.ChkZatwierdzony.UseVisualStyleBackColor = True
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
        Me.ListVPozycje.TabIndex = 10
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
        Me.TxtTresc.TabIndex = 9
        '
        'PnlButtons
        '
        Me.PnlButtons.Controls.Add(Me.Label6)
        Me.PnlButtons.Controls.Add(Me.TxtKsefNumber)
        Me.PnlButtons.Controls.Add(Me.BtAutoDokument)
        Me.PnlButtons.Controls.Add(Me.BtPrint)
        Me.PnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlButtons.Location = New System.Drawing.Point(0, 397)
        Me.PnlButtons.Name = "PnlButtons"
        Me.PnlButtons.Size = New System.Drawing.Size(1038, 43)
        Me.PnlButtons.TabIndex = 108
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(639, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 16)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "Nr Ksef"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtKsefNumber
        '
        Me.TxtKsefNumber.Location = New System.Drawing.Point(695, 9)
        Me.TxtKsefNumber.MaxLength = 50
        Me.TxtKsefNumber.Name = "TxtKsefNumber"
        Me.TxtKsefNumber.Size = New System.Drawing.Size(331, 22)
        Me.TxtKsefNumber.TabIndex = 52
        Me.TxtKsefNumber.TabStop = False
        Me.TxtKsefNumber.Tag = ""
        '
        'BtAutoDokument
        '
        Me.BtAutoDokument.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.BtAutoDokument.ImageIndex = 3
        Me.BtAutoDokument.ImageList = Me.ImgListBt
        Me.BtAutoDokument.Location = New System.Drawing.Point(112, 6)
        Me.BtAutoDokument.Name = "BtAutoDokument"
        Me.BtAutoDokument.Size = New System.Drawing.Size(133, 29)
        Me.BtAutoDokument.TabIndex = 12
        Me.BtAutoDokument.Text = "Dokument kor."
        Me.BtAutoDokument.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtAutoDokument.UseVisualStyleBackColor = True
        Me.BtAutoDokument.Visible = False
        '
        'BtPrint
        '
        Me.BtPrint.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.BtPrint.ImageIndex = 2
        Me.BtPrint.ImageList = Me.ImgListBt
        Me.BtPrint.Location = New System.Drawing.Point(14, 6)
        Me.BtPrint.Name = "BtPrint"
        Me.BtPrint.Size = New System.Drawing.Size(92, 29)
        Me.BtPrint.TabIndex = 11
        Me.BtPrint.Text = "    &Drukuj"
        Me.BtPrint.UseVisualStyleBackColor = True
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.PnlTopRight)
        Me.PnlTop.Controls.Add(Me.PnlTopLeft)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(1038, 245)
        Me.PnlTop.TabIndex = 107
        '
        'PnlTopRight
        '
        Me.PnlTopRight.Controls.Add(Me.TabDok)
        Me.PnlTopRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlTopRight.Location = New System.Drawing.Point(490, 0)
        Me.PnlTopRight.Name = "PnlTopRight"
        Me.PnlTopRight.Size = New System.Drawing.Size(548, 245)
        Me.PnlTopRight.TabIndex = 107
        '
        'TabDok
        '
        Me.TabDok.Controls.Add(Me.TabDokDokumentSprz)
        Me.TabDok.Controls.Add(Me.TabDokDokumentyMagazynowe)
        Me.TabDok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabDok.Location = New System.Drawing.Point(0, 0)
        Me.TabDok.Name = "TabDok"
        Me.TabDok.SelectedIndex = 0
        Me.TabDok.Size = New System.Drawing.Size(548, 245)
        Me.TabDok.TabIndex = 105
        '
        'TabDokDokumentSprz
        '
        Me.TabDokDokumentSprz.Controls.Add(Me.GBoxDokument)
        Me.TabDokDokumentSprz.Location = New System.Drawing.Point(4, 25)
        Me.TabDokDokumentSprz.Name = "TabDokDokumentSprz"
        Me.TabDokDokumentSprz.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDokDokumentSprz.Size = New System.Drawing.Size(540, 216)
        Me.TabDokDokumentSprz.TabIndex = 0
        Me.TabDokDokumentSprz.Text = "Dokument sprzedaży"
        Me.TabDokDokumentSprz.UseVisualStyleBackColor = True
        '
        'GBoxDokument
        '
        Me.GBoxDokument.Controls.Add(Me.DtDataDo)
        Me.GBoxDokument.Controls.Add(Me.DtDataOd)
        Me.GBoxDokument.Controls.Add(Me.ChkOkresFa)
        Me.GBoxDokument.Controls.Add(Me.ChkMpp)
        Me.GBoxDokument.Controls.Add(Me.DtDataSprzedazy)
        Me.GBoxDokument.Controls.Add(Me.Label5)
        Me.GBoxDokument.Controls.Add(Me.CboRachunekBankowy)
        Me.GBoxDokument.Controls.Add(Me.LblRachunekBankowy)
        Me.GBoxDokument.Controls.Add(Me.DtTerminPlatnosci)
        Me.GBoxDokument.Controls.Add(Me.LblTerminPlatnosci)
        Me.GBoxDokument.Controls.Add(Me.CboSposobZaplaty)
        Me.GBoxDokument.Controls.Add(Me.LblSposobZaplaty)
        Me.GBoxDokument.Controls.Add(Me.CboMagazyn)
        Me.GBoxDokument.Controls.Add(Me.LblMagazyn)
        Me.GBoxDokument.Controls.Add(Me.CboOkres)
        Me.GBoxDokument.Controls.Add(Me.LblOkres)
        Me.GBoxDokument.Controls.Add(Me.DtDataDokumentu)
        Me.GBoxDokument.Controls.Add(Me.LblDataDokumentu)
        Me.GBoxDokument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxDokument.Location = New System.Drawing.Point(3, 3)
        Me.GBoxDokument.Name = "GBoxDokument"
        Me.GBoxDokument.Size = New System.Drawing.Size(534, 210)
        Me.GBoxDokument.TabIndex = 104
        Me.GBoxDokument.TabStop = False
        '
        'ChkMpp
        '
        Me.ChkMpp.AutoSize = True
        Me.ChkMpp.Location = New System.Drawing.Point(14, 182)
        Me.ChkMpp.Name = "ChkMpp"
        Me.ChkMpp.Size = New System.Drawing.Size(230, 20)
        Me.ChkMpp.TabIndex = 45
        Me.ChkMpp.Text = "Mechanizm podzielonej płatności"
        Me.ChkMpp.UseVisualStyleBackColor = True
        '
        'DtDataSprzedazy
        '
        Me.DtDataSprzedazy.CustomFormat = "yyyy-MM-dd"
        Me.DtDataSprzedazy.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataSprzedazy.Location = New System.Drawing.Point(121, 35)
        Me.DtDataSprzedazy.Name = "DtDataSprzedazy"
        Me.DtDataSprzedazy.Size = New System.Drawing.Size(105, 22)
        Me.DtDataSprzedazy.TabIndex = 37
        Me.DtDataSprzedazy.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(121, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 17)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Data sprz."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboRachunekBankowy
        '
        Me.CboRachunekBankowy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRachunekBankowy.Location = New System.Drawing.Point(232, 89)
        Me.CboRachunekBankowy.Name = "CboRachunekBankowy"
        Me.CboRachunekBankowy.Size = New System.Drawing.Size(285, 24)
        Me.CboRachunekBankowy.TabIndex = 7
        '
        'LblRachunekBankowy
        '
        Me.LblRachunekBankowy.Location = New System.Drawing.Point(230, 67)
        Me.LblRachunekBankowy.Name = "LblRachunekBankowy"
        Me.LblRachunekBankowy.Size = New System.Drawing.Size(287, 19)
        Me.LblRachunekBankowy.TabIndex = 36
        Me.LblRachunekBankowy.Text = "Numer rachunku bankowego"
        Me.LblRachunekBankowy.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtTerminPlatnosci
        '
        Me.DtTerminPlatnosci.CustomFormat = "yyyy-MM-dd"
        Me.DtTerminPlatnosci.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTerminPlatnosci.Location = New System.Drawing.Point(14, 143)
        Me.DtTerminPlatnosci.Name = "DtTerminPlatnosci"
        Me.DtTerminPlatnosci.Size = New System.Drawing.Size(105, 22)
        Me.DtTerminPlatnosci.TabIndex = 8
        Me.DtTerminPlatnosci.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblTerminPlatnosci
        '
        Me.LblTerminPlatnosci.Location = New System.Drawing.Point(14, 121)
        Me.LblTerminPlatnosci.Name = "LblTerminPlatnosci"
        Me.LblTerminPlatnosci.Size = New System.Drawing.Size(105, 18)
        Me.LblTerminPlatnosci.TabIndex = 34
        Me.LblTerminPlatnosci.Text = "Termin płatn."
        Me.LblTerminPlatnosci.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboSposobZaplaty
        '
        Me.CboSposobZaplaty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposobZaplaty.Location = New System.Drawing.Point(14, 89)
        Me.CboSposobZaplaty.Name = "CboSposobZaplaty"
        Me.CboSposobZaplaty.Size = New System.Drawing.Size(212, 24)
        Me.CboSposobZaplaty.TabIndex = 6
        '
        'LblSposobZaplaty
        '
        Me.LblSposobZaplaty.Location = New System.Drawing.Point(12, 67)
        Me.LblSposobZaplaty.Name = "LblSposobZaplaty"
        Me.LblSposobZaplaty.Size = New System.Drawing.Size(214, 19)
        Me.LblSposobZaplaty.TabIndex = 32
        Me.LblSposobZaplaty.Text = "Sposób zapłaty"
        Me.LblSposobZaplaty.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboMagazyn
        '
        Me.CboMagazyn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMagazyn.Location = New System.Drawing.Point(232, 35)
        Me.CboMagazyn.Name = "CboMagazyn"
        Me.CboMagazyn.Size = New System.Drawing.Size(287, 24)
        Me.CboMagazyn.TabIndex = 5
        '
        'LblMagazyn
        '
        Me.LblMagazyn.Location = New System.Drawing.Point(230, 13)
        Me.LblMagazyn.Name = "LblMagazyn"
        Me.LblMagazyn.Size = New System.Drawing.Size(289, 19)
        Me.LblMagazyn.TabIndex = 30
        Me.LblMagazyn.Text = "Magazyn"
        Me.LblMagazyn.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(125, 142)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(101, 24)
        Me.CboOkres.TabIndex = 4
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(125, 122)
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
        Me.DtDataDokumentu.Location = New System.Drawing.Point(14, 35)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(105, 22)
        Me.DtDataDokumentu.TabIndex = 3
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.Location = New System.Drawing.Point(14, 16)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(105, 14)
        Me.LblDataDokumentu.TabIndex = 27
        Me.LblDataDokumentu.Text = "Data dok."
        Me.LblDataDokumentu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TabDokDokumentyMagazynowe
        '
        Me.TabDokDokumentyMagazynowe.Controls.Add(Me.GroupBox1)
        Me.TabDokDokumentyMagazynowe.Location = New System.Drawing.Point(4, 25)
        Me.TabDokDokumentyMagazynowe.Name = "TabDokDokumentyMagazynowe"
        Me.TabDokDokumentyMagazynowe.Size = New System.Drawing.Size(540, 194)
        Me.TabDokDokumentyMagazynowe.TabIndex = 2
        Me.TabDokDokumentyMagazynowe.Text = "Dokumenty wydania"
        Me.TabDokDokumentyMagazynowe.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListVDokumentyMagazynowe)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(540, 194)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'ListVDokumentyMagazynowe
        '
        Me.ListVDokumentyMagazynowe.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHDokMagNr, Me.CHDokMagData, Me.CHDokMagTresc})
        Me.ListVDokumentyMagazynowe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVDokumentyMagazynowe.HideSelection = False
        Me.ListVDokumentyMagazynowe.Location = New System.Drawing.Point(3, 18)
        Me.ListVDokumentyMagazynowe.Name = "ListVDokumentyMagazynowe"
        Me.ListVDokumentyMagazynowe.Size = New System.Drawing.Size(534, 173)
        Me.ListVDokumentyMagazynowe.TabIndex = 0
        Me.ListVDokumentyMagazynowe.UseCompatibleStateImageBehavior = False
        Me.ListVDokumentyMagazynowe.View = System.Windows.Forms.View.Details
        '
        'CHDokMagNr
        '
        Me.CHDokMagNr.Text = "Numer dokumentu"
        Me.CHDokMagNr.Width = 150
        '
        'CHDokMagData
        '
        Me.CHDokMagData.Text = "Data"
        Me.CHDokMagData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHDokMagData.Width = 90
        '
        'CHDokMagTresc
        '
        Me.CHDokMagTresc.Text = "Treść"
        Me.CHDokMagTresc.Width = 265
        '
        'PnlTopLeft
        '
        Me.PnlTopLeft.Controls.Add(Me.TabKontrahent)
        Me.PnlTopLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnlTopLeft.Location = New System.Drawing.Point(0, 0)
        Me.PnlTopLeft.Name = "PnlTopLeft"
        Me.PnlTopLeft.Size = New System.Drawing.Size(490, 245)
        Me.PnlTopLeft.TabIndex = 106
        '
        'TabKontrahent
        '
        Me.TabKontrahent.Controls.Add(Me.TabKontrahentKontrahent)
        Me.TabKontrahent.Controls.Add(Me.TabKontrahentOdbiorca)
        Me.TabKontrahent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabKontrahent.Location = New System.Drawing.Point(0, 0)
        Me.TabKontrahent.Name = "TabKontrahent"
        Me.TabKontrahent.SelectedIndex = 0
        Me.TabKontrahent.Size = New System.Drawing.Size(490, 245)
        Me.TabKontrahent.TabIndex = 1
        '
        'TabKontrahentKontrahent
        '
        Me.TabKontrahentKontrahent.Controls.Add(Me.GBoxKontrahent)
        Me.TabKontrahentKontrahent.Location = New System.Drawing.Point(4, 25)
        Me.TabKontrahentKontrahent.Name = "TabKontrahentKontrahent"
        Me.TabKontrahentKontrahent.Padding = New System.Windows.Forms.Padding(3)
        Me.TabKontrahentKontrahent.Size = New System.Drawing.Size(482, 216)
        Me.TabKontrahentKontrahent.TabIndex = 0
        Me.TabKontrahentKontrahent.Text = "Nabywca"
        Me.TabKontrahentKontrahent.UseVisualStyleBackColor = True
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
        Me.GBoxKontrahent.Controls.Add(Me.TxtCboKontrahentNazwa)
        Me.GBoxKontrahent.Controls.Add(Me.BtKontrahent)
        Me.GBoxKontrahent.Controls.Add(Me.LblKontrahentNazwa)
        Me.GBoxKontrahent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxKontrahent.Location = New System.Drawing.Point(3, 3)
        Me.GBoxKontrahent.Name = "GBoxKontrahent"
        Me.GBoxKontrahent.Size = New System.Drawing.Size(476, 210)
        Me.GBoxKontrahent.TabIndex = 105
        Me.GBoxKontrahent.TabStop = False
        '
        'BtEmail
        '
        Me.BtEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtEmail.ImageIndex = 1
        Me.BtEmail.ImageList = Me.ImgListBt
        Me.BtEmail.Location = New System.Drawing.Point(355, 139)
        Me.BtEmail.Name = "BtEmail"
        Me.BtEmail.Size = New System.Drawing.Size(110, 30)
        Me.BtEmail.TabIndex = 46
        Me.BtEmail.TabStop = False
        Me.BtEmail.Text = "E-mail"
        Me.BtEmail.UseVisualStyleBackColor = True
        '
        'LblKontrahentTelefon
        '
        Me.LblKontrahentTelefon.Location = New System.Drawing.Point(11, 119)
        Me.LblKontrahentTelefon.Name = "LblKontrahentTelefon"
        Me.LblKontrahentTelefon.Size = New System.Drawing.Size(192, 21)
        Me.LblKontrahentTelefon.TabIndex = 45
        Me.LblKontrahentTelefon.Text = "Telefon, fax"
        Me.LblKontrahentTelefon.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtKontrahentTelefon
        '
        Me.TxtKontrahentTelefon.Location = New System.Drawing.Point(14, 143)
        Me.TxtKontrahentTelefon.MaxLength = 50
        Me.TxtKontrahentTelefon.Name = "TxtKontrahentTelefon"
        Me.TxtKontrahentTelefon.Size = New System.Drawing.Size(333, 22)
        Me.TxtKontrahentTelefon.TabIndex = 44
        Me.TxtKontrahentTelefon.Tag = ""
        '
        'LblKontrahentNip
        '
        Me.LblKontrahentNip.Location = New System.Drawing.Point(352, 65)
        Me.LblKontrahentNip.Name = "LblKontrahentNip"
        Me.LblKontrahentNip.Size = New System.Drawing.Size(115, 21)
        Me.LblKontrahentNip.TabIndex = 43
        Me.LblKontrahentNip.Text = "NIP"
        Me.LblKontrahentNip.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtKontrahentNip
        '
        Me.TxtKontrahentNip.Location = New System.Drawing.Point(353, 89)
        Me.TxtKontrahentNip.MaxLength = 50
        Me.TxtKontrahentNip.Name = "TxtKontrahentNip"
        Me.TxtKontrahentNip.Size = New System.Drawing.Size(114, 22)
        Me.TxtKontrahentNip.TabIndex = 9
        Me.TxtKontrahentNip.Tag = ""
        '
        'LblKontrahentAdres
        '
        Me.LblKontrahentAdres.Location = New System.Drawing.Point(11, 65)
        Me.LblKontrahentAdres.Name = "LblKontrahentAdres"
        Me.LblKontrahentAdres.Size = New System.Drawing.Size(192, 21)
        Me.LblKontrahentAdres.TabIndex = 41
        Me.LblKontrahentAdres.Text = "Adres"
        Me.LblKontrahentAdres.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtKontrahentAdres
        '
        Me.TxtKontrahentAdres.Location = New System.Drawing.Point(14, 89)
        Me.TxtKontrahentAdres.MaxLength = 50
        Me.TxtKontrahentAdres.Name = "TxtKontrahentAdres"
        Me.TxtKontrahentAdres.Size = New System.Drawing.Size(333, 22)
        Me.TxtKontrahentAdres.TabIndex = 8
        Me.TxtKontrahentAdres.Tag = ""
        '
        'TxtCboKontrahentNazwa
        '
        Me.TxtCboKontrahentNazwa.ListVHeight = 300
        Me.TxtCboKontrahentNazwa.Location = New System.Drawing.Point(14, 35)
        Me.TxtCboKontrahentNazwa.Name = "TxtCboKontrahentNazwa"
        Me.TxtCboKontrahentNazwa.SelectedItem = Nothing
        Me.TxtCboKontrahentNazwa.Size = New System.Drawing.Size(418, 22)
        Me.TxtCboKontrahentNazwa.TabIndex = 0
        '
        'BtKontrahent
        '
        Me.BtKontrahent.ImageIndex = 0
        Me.BtKontrahent.ImageList = Me.ImgListBt
        Me.BtKontrahent.Location = New System.Drawing.Point(438, 33)
        Me.BtKontrahent.Name = "BtKontrahent"
        Me.BtKontrahent.Size = New System.Drawing.Size(29, 26)
        Me.BtKontrahent.TabIndex = 0
        Me.BtKontrahent.TabStop = False
        Me.BtKontrahent.Tag = ""
        '
        'LblKontrahentNazwa
        '
        Me.LblKontrahentNazwa.Location = New System.Drawing.Point(11, 15)
        Me.LblKontrahentNazwa.Name = "LblKontrahentNazwa"
        Me.LblKontrahentNazwa.Size = New System.Drawing.Size(226, 14)
        Me.LblKontrahentNazwa.TabIndex = 28
        Me.LblKontrahentNazwa.Text = "Nazwa"
        '
        'TabKontrahentOdbiorca
        '
        Me.TabKontrahentOdbiorca.Controls.Add(Me.GBoxOdbiorca)
        Me.TabKontrahentOdbiorca.Location = New System.Drawing.Point(4, 25)
        Me.TabKontrahentOdbiorca.Name = "TabKontrahentOdbiorca"
        Me.TabKontrahentOdbiorca.Padding = New System.Windows.Forms.Padding(3)
        Me.TabKontrahentOdbiorca.Size = New System.Drawing.Size(482, 194)
        Me.TabKontrahentOdbiorca.TabIndex = 1
        Me.TabKontrahentOdbiorca.Text = "Odbiorca"
        Me.TabKontrahentOdbiorca.UseVisualStyleBackColor = True
        '
        'GBoxOdbiorca
        '
        Me.GBoxOdbiorca.Controls.Add(Me.BtOdbiorcaEmail)
        Me.GBoxOdbiorca.Controls.Add(Me.Label1)
        Me.GBoxOdbiorca.Controls.Add(Me.TxtOdbiorcaTelefon)
        Me.GBoxOdbiorca.Controls.Add(Me.Label2)
        Me.GBoxOdbiorca.Controls.Add(Me.TxtOdbiorcaNip)
        Me.GBoxOdbiorca.Controls.Add(Me.Label3)
        Me.GBoxOdbiorca.Controls.Add(Me.TxtOdbiorcaAdres)
        Me.GBoxOdbiorca.Controls.Add(Me.TxtCboOdbiorcaNazwa)
        Me.GBoxOdbiorca.Controls.Add(Me.BtOdbiorca)
        Me.GBoxOdbiorca.Controls.Add(Me.Label4)
        Me.GBoxOdbiorca.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOdbiorca.Location = New System.Drawing.Point(3, 3)
        Me.GBoxOdbiorca.Name = "GBoxOdbiorca"
        Me.GBoxOdbiorca.Size = New System.Drawing.Size(476, 188)
        Me.GBoxOdbiorca.TabIndex = 106
        Me.GBoxOdbiorca.TabStop = False
        '
        'BtOdbiorcaEmail
        '
        Me.BtOdbiorcaEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtOdbiorcaEmail.ImageIndex = 1
        Me.BtOdbiorcaEmail.ImageList = Me.ImgListBt
        Me.BtOdbiorcaEmail.Location = New System.Drawing.Point(355, 139)
        Me.BtOdbiorcaEmail.Name = "BtOdbiorcaEmail"
        Me.BtOdbiorcaEmail.Size = New System.Drawing.Size(110, 30)
        Me.BtOdbiorcaEmail.TabIndex = 46
        Me.BtOdbiorcaEmail.TabStop = False
        Me.BtOdbiorcaEmail.Text = "E-mail"
        Me.BtOdbiorcaEmail.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 21)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Telefon, fax"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtOdbiorcaTelefon
        '
        Me.TxtOdbiorcaTelefon.Location = New System.Drawing.Point(14, 143)
        Me.TxtOdbiorcaTelefon.MaxLength = 50
        Me.TxtOdbiorcaTelefon.Name = "TxtOdbiorcaTelefon"
        Me.TxtOdbiorcaTelefon.Size = New System.Drawing.Size(333, 22)
        Me.TxtOdbiorcaTelefon.TabIndex = 44
        Me.TxtOdbiorcaTelefon.Tag = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(352, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 21)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "NIP"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtOdbiorcaNip
        '
        Me.TxtOdbiorcaNip.Location = New System.Drawing.Point(353, 89)
        Me.TxtOdbiorcaNip.MaxLength = 50
        Me.TxtOdbiorcaNip.Name = "TxtOdbiorcaNip"
        Me.TxtOdbiorcaNip.Size = New System.Drawing.Size(114, 22)
        Me.TxtOdbiorcaNip.TabIndex = 9
        Me.TxtOdbiorcaNip.Tag = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(11, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(192, 21)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Adres"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtOdbiorcaAdres
        '
        Me.TxtOdbiorcaAdres.Location = New System.Drawing.Point(14, 89)
        Me.TxtOdbiorcaAdres.MaxLength = 50
        Me.TxtOdbiorcaAdres.Name = "TxtOdbiorcaAdres"
        Me.TxtOdbiorcaAdres.Size = New System.Drawing.Size(333, 22)
        Me.TxtOdbiorcaAdres.TabIndex = 8
        Me.TxtOdbiorcaAdres.Tag = ""
        '
        'TxtCboOdbiorcaNazwa
        '
        Me.TxtCboOdbiorcaNazwa.ListVHeight = 300
        Me.TxtCboOdbiorcaNazwa.Location = New System.Drawing.Point(14, 35)
        Me.TxtCboOdbiorcaNazwa.Name = "TxtCboOdbiorcaNazwa"
        Me.TxtCboOdbiorcaNazwa.SelectedItem = Nothing
        Me.TxtCboOdbiorcaNazwa.Size = New System.Drawing.Size(418, 22)
        Me.TxtCboOdbiorcaNazwa.TabIndex = 2
        '
        'BtOdbiorca
        '
        Me.BtOdbiorca.ImageIndex = 0
        Me.BtOdbiorca.ImageList = Me.ImgListBt
        Me.BtOdbiorca.Location = New System.Drawing.Point(438, 33)
        Me.BtOdbiorca.Name = "BtOdbiorca"
        Me.BtOdbiorca.Size = New System.Drawing.Size(29, 26)
        Me.BtOdbiorca.TabIndex = 0
        Me.BtOdbiorca.TabStop = False
        Me.BtOdbiorca.Tag = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(11, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(226, 14)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Nazwa"
        '
        'ChkOkresFa
        '
        Me.ChkOkresFa.AutoSize = True
        Me.ChkOkresFa.Location = New System.Drawing.Point(232, 119)
        Me.ChkOkresFa.Name = "ChkOkresFa"
        Me.ChkOkresFa.Size = New System.Drawing.Size(85, 20)
        Me.ChkOkresFa.TabIndex = 49
        Me.ChkOkresFa.Text = "Okres FA"
        Me.ChkOkresFa.UseVisualStyleBackColor = True
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(339, 143)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(100, 22)
        Me.DtDataDo.TabIndex = 51
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(232, 143)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(101, 22)
        Me.DtDataOd.TabIndex = 50
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'frmDokumentSprzedazy
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(1038, 722)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDokumentSprzedazy"
        Me.Text = "Dokument sprzedaży"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GBoxPozycje.ResumeLayout(False)
        Me.GBoxPozycje.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.PnlButtons.ResumeLayout(False)
        Me.PnlButtons.PerformLayout()
        Me.PnlTop.ResumeLayout(False)
        Me.PnlTopRight.ResumeLayout(False)
        Me.TabDok.ResumeLayout(False)
        Me.TabDokDokumentSprz.ResumeLayout(False)
        Me.GBoxDokument.ResumeLayout(False)
        Me.GBoxDokument.PerformLayout()
        Me.TabDokDokumentyMagazynowe.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.PnlTopLeft.ResumeLayout(False)
        Me.TabKontrahent.ResumeLayout(False)
        Me.TabKontrahentKontrahent.ResumeLayout(False)
        Me.GBoxKontrahent.ResumeLayout(False)
        Me.GBoxKontrahent.PerformLayout()
        Me.TabKontrahentOdbiorca.ResumeLayout(False)
        Me.GBoxOdbiorca.ResumeLayout(False)
        Me.GBoxOdbiorca.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImgListListV As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuTowary As torlerel.PVContextMenu
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend CtxMnuTowaryNew As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuTowaryOpen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuTowarySep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuTowaryDelete As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GBoxPozycje As System.Windows.Forms.GroupBox
    Friend WithEvents ChkZatwierdzony As System.Windows.Forms.CheckBox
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
    Friend WithEvents PnlButtons As System.Windows.Forms.Panel
    Friend WithEvents BtAutoDokument As System.Windows.Forms.Button
    Friend WithEvents BtPrint As System.Windows.Forms.Button
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxKontrahent As System.Windows.Forms.GroupBox
    Friend WithEvents BtEmail As System.Windows.Forms.Button
    Friend WithEvents LblKontrahentTelefon As System.Windows.Forms.Label
    Friend WithEvents TxtKontrahentTelefon As System.Windows.Forms.TextBox
    Friend WithEvents LblKontrahentNip As System.Windows.Forms.Label
    Friend WithEvents TxtKontrahentNip As System.Windows.Forms.TextBox
    Friend WithEvents LblKontrahentAdres As System.Windows.Forms.Label
    Friend WithEvents TxtKontrahentAdres As System.Windows.Forms.TextBox
    Friend WithEvents TxtCboKontrahentNazwa As torlerel.PVTextBoxCombo
    Friend WithEvents BtKontrahent As System.Windows.Forms.Button
    Friend WithEvents LblKontrahentNazwa As System.Windows.Forms.Label
    Friend WithEvents GBoxDokument As System.Windows.Forms.GroupBox
    Friend WithEvents CboMagazyn As System.Windows.Forms.ComboBox
    Friend WithEvents LblMagazyn As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As torlerel.PVDtPicker
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents PnlTopRight As System.Windows.Forms.Panel
    Friend WithEvents TabKontrahent As System.Windows.Forms.TabControl
    Friend WithEvents TabKontrahentKontrahent As System.Windows.Forms.TabPage
    Friend WithEvents TabKontrahentOdbiorca As System.Windows.Forms.TabPage
    Friend WithEvents PnlTopLeft As System.Windows.Forms.Panel
    Friend WithEvents TabDok As System.Windows.Forms.TabControl
    Friend WithEvents TabDokDokumentSprz As System.Windows.Forms.TabPage
    Friend WithEvents GBoxOdbiorca As System.Windows.Forms.GroupBox
    Friend WithEvents BtOdbiorcaEmail As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtOdbiorcaTelefon As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtOdbiorcaNip As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtOdbiorcaAdres As System.Windows.Forms.TextBox
    Friend WithEvents TxtCboOdbiorcaNazwa As torlerel.PVTextBoxCombo
    Friend WithEvents BtOdbiorca As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CboSposobZaplaty As System.Windows.Forms.ComboBox
    Friend WithEvents LblSposobZaplaty As System.Windows.Forms.Label
    Friend WithEvents DtTerminPlatnosci As torlerel.PVDtPicker
    Friend WithEvents LblTerminPlatnosci As System.Windows.Forms.Label
    Friend WithEvents TabDokDokumentyMagazynowe As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListVDokumentyMagazynowe As System.Windows.Forms.ListView
    Friend WithEvents CHDokMagNr As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDokMagData As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDokMagTresc As System.Windows.Forms.ColumnHeader
    Friend WithEvents CboRachunekBankowy As System.Windows.Forms.ComboBox
    Friend WithEvents LblRachunekBankowy As System.Windows.Forms.Label
    Friend WithEvents DtDataSprzedazy As torlerel.PVDtPicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ChkMpp As System.Windows.Forms.CheckBox
    Friend WithEvents TxtKsefNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ChkOkresFa As System.Windows.Forms.CheckBox
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
End Class
