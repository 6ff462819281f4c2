Partial Public NotInheritable Class frmRozliczenie
    Inherits torlerel.frmBaseDbItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRozliczenie))
        Me.Tab = New System.Windows.Forms.TabControl
        Me.TabParametry = New System.Windows.Forms.TabPage
        Me.GBoxSkladniki = New System.Windows.Forms.GroupBox
        Me.PnlSkladniki = New System.Windows.Forms.Panel
        Me.TabSkladniki = New System.Windows.Forms.TabControl
        Me.TabTypyMiernikow = New System.Windows.Forms.TabPage
        Me.ListVTypyMiernikow = New System.Windows.Forms.ListView
        Me.CHNazwaTypuMiernika = New System.Windows.Forms.ColumnHeader
        Me.CHTypMiernikaInnaDataOdDo = New System.Windows.Forms.ColumnHeader
        Me.CtxMnuStripListVRm = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripListVRmOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.TabSkladnikiMierniki = New System.Windows.Forms.TabPage
        Me.ListVSkladnikiMierniki = New System.Windows.Forms.ListView
        Me.CHNazwaSkladnika = New System.Windows.Forms.ColumnHeader
        Me.CtxMnuStripListVSkladnikiOp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripListVSkladnikiOpOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.TabSkladnikiSkladniki = New System.Windows.Forms.TabPage
        Me.ListVSkladnikiSkladniki = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.CtxMnuStripListVSkladnikiPk = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripListVSkladnikiPkOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.TabSkladnikiDod = New System.Windows.Forms.TabPage
        Me.ListVSkladnikiDod = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.CtxMnuStripListVSkladnikiDod = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripListVSkladnikiDodOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TBarSkladniki = New System.Windows.Forms.ToolBar
        Me.TBarSkladnikiBtOpenRm = New System.Windows.Forms.ToolBarButton
        Me.TBarSkladnikiBtOpenOp = New System.Windows.Forms.ToolBarButton
        Me.TBarSkladnikiBtOpenPk = New System.Windows.Forms.ToolBarButton
        Me.TBarSkladnikiBtOpenDod = New System.Windows.Forms.ToolBarButton
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxParam01 = New System.Windows.Forms.GroupBox
        Me.ChkOkresFa = New System.Windows.Forms.CheckBox
        Me.LblTerminPlatnosci = New System.Windows.Forms.Label
        Me.DtTerminPlatnosci = New torlerel.PVDtPicker
        Me.LblDataDo = New System.Windows.Forms.Label
        Me.DtDataDo = New torlerel.PVDtPicker
        Me.LblDataOd = New System.Windows.Forms.Label
        Me.DtDataOd = New torlerel.PVDtPicker
        Me.LblDataRozliczenia = New System.Windows.Forms.Label
        Me.DtDataRozliczenia = New torlerel.PVDtPicker
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.LblNazwa = New System.Windows.Forms.Label
        Me.TxtNazwa = New System.Windows.Forms.TextBox
        Me.CboTypRozliczenia = New System.Windows.Forms.ComboBox
        Me.LblTypRozliczenia = New System.Windows.Forms.Label
        Me.TabDokumenty = New System.Windows.Forms.TabPage
        Me.GBoxDokumenty = New System.Windows.Forms.GroupBox
        Me.PnlListVDokumenty = New System.Windows.Forms.Panel
        Me.ListVDokumenty = New System.Windows.Forms.ListView
        Me.CHDokumentyNrDokumentu = New System.Windows.Forms.ColumnHeader
        Me.CHDokumentyBudynek = New System.Windows.Forms.ColumnHeader
        Me.CHDokumentyLokal = New System.Windows.Forms.ColumnHeader
        Me.CHDokumentyPlatnik = New System.Windows.Forms.ColumnHeader
        Me.CHDokumentyWrZaliczek = New System.Windows.Forms.ColumnHeader
        Me.CHDokumentyWrKosztow = New System.Windows.Forms.ColumnHeader
        Me.CHDokumentyWrWynik = New System.Windows.Forms.ColumnHeader
        Me.CHDokumentyWrZuzycia = New System.Windows.Forms.ColumnHeader
        Me.CHDokumentyWrNiedobory = New System.Windows.Forms.ColumnHeader
        Me.CtxMnuStripListVDokumenty = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripListVDokumentyNew = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxMnuStripListVDokumentyOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxMnuStripListVDokumentySep01 = New System.Windows.Forms.ToolStripSeparator
        Me.CtxMnuStripListVDokumentyDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.PnlTBar = New System.Windows.Forms.Panel
        Me.TBarDokumenty = New System.Windows.Forms.ToolBar
        Me.TBarBtDokumentyNew = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDokumentyOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDokumentySep02 = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDokumentyDelete = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDokumentySep03 = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDokumentyPrzelicz = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDokumentySep04 = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDokumentyPrint = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDokumentySendDokument = New System.Windows.Forms.ToolBarButton
        Me.TabWskazania = New System.Windows.Forms.TabPage
        Me.PnlWskazaniaFill = New System.Windows.Forms.Panel
        Me.GBoxWskazania = New System.Windows.Forms.GroupBox
        Me.TxtStanAkt = New System.Windows.Forms.TextBox
        Me.ListVWskazania = New System.Windows.Forms.ListView
        Me.CHWskazaniaLokal = New System.Windows.Forms.ColumnHeader
        Me.CHWskazaniaPlatnik = New System.Windows.Forms.ColumnHeader
        Me.CHWskazaniaMiernik = New System.Windows.Forms.ColumnHeader
        Me.CHWskazaniaStanP = New System.Windows.Forms.ColumnHeader
        Me.CHWskazaniaStanAkt = New System.Windows.Forms.ColumnHeader
        Me.CHWskazaniaZuzycie = New System.Windows.Forms.ColumnHeader
        Me.CHWskazaniaWsp = New System.Windows.Forms.ColumnHeader
        Me.ImgListWskazania = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlWskazaniaTop = New System.Windows.Forms.Panel
        Me.ToolStripWskazania = New System.Windows.Forms.ToolStrip
        Me.ToolStripWskazaniaImport = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripWskazaniaImportPlik = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripWskazaniaImportNotatnik = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripWskazaniaExportPV2 = New System.Windows.Forms.ToolStripButton
        Me.TabPodsumowanie = New System.Windows.Forms.TabPage
        Me.GBoxPodsumowanie = New System.Windows.Forms.GroupBox
        Me.ListVPodsumowanie = New System.Windows.Forms.ListView
        Me.CHPodsumowanieNazwa = New System.Windows.Forms.ColumnHeader
        Me.CHPodsumowanieIlosc = New System.Windows.Forms.ColumnHeader
        Me.CHPodsumowanieJm = New System.Windows.Forms.ColumnHeader
        Me.CHPodsumowanieStawkaVat = New System.Windows.Forms.ColumnHeader
        Me.CHPodsumowanieWrNetto = New System.Windows.Forms.ColumnHeader
        Me.CHPodsumowanieWrVat = New System.Windows.Forms.ColumnHeader
        Me.CHPodsumowanieWrBrutto = New System.Windows.Forms.ColumnHeader
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.DtDataZdarzenia = New torlerel.PVDtPicker
        Me.PanelFill.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabParametry.SuspendLayout()
        Me.GBoxSkladniki.SuspendLayout()
        Me.PnlSkladniki.SuspendLayout()
        Me.TabSkladniki.SuspendLayout()
        Me.TabTypyMiernikow.SuspendLayout()
        Me.CtxMnuStripListVRm.SuspendLayout()
        Me.TabSkladnikiMierniki.SuspendLayout()
        Me.CtxMnuStripListVSkladnikiOp.SuspendLayout()
        Me.TabSkladnikiSkladniki.SuspendLayout()
        Me.CtxMnuStripListVSkladnikiPk.SuspendLayout()
        Me.TabSkladnikiDod.SuspendLayout()
        Me.CtxMnuStripListVSkladnikiDod.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GBoxParam01.SuspendLayout()
        Me.TabDokumenty.SuspendLayout()
        Me.GBoxDokumenty.SuspendLayout()
        Me.PnlListVDokumenty.SuspendLayout()
        Me.CtxMnuStripListVDokumenty.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.TabWskazania.SuspendLayout()
        Me.PnlWskazaniaFill.SuspendLayout()
        Me.GBoxWskazania.SuspendLayout()
        Me.PnlWskazaniaTop.SuspendLayout()
        Me.ToolStripWskazania.SuspendLayout()
        Me.TabPodsumowanie.SuspendLayout()
        Me.GBoxPodsumowanie.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(1114, 616)
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabParametry)
        Me.Tab.Controls.Add(Me.TabDokumenty)
        Me.Tab.Controls.Add(Me.TabWskazania)
        Me.Tab.Controls.Add(Me.TabPodsumowanie)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(1114, 616)
        Me.Tab.TabIndex = 0
        Me.Tab.Tag = "DEFAULT"
        '
        'TabParametry
        '
        Me.TabParametry.Controls.Add(Me.GBoxSkladniki)
        Me.TabParametry.Controls.Add(Me.GBoxParam01)
        Me.TabParametry.Location = New System.Drawing.Point(4, 25)
        Me.TabParametry.Name = "TabParametry"
        Me.TabParametry.Size = New System.Drawing.Size(1106, 587)
        Me.TabParametry.TabIndex = 0
        Me.TabParametry.Tag = "PARAMETRY"
        Me.TabParametry.Text = "Parametry rozliczenia"
        Me.TabParametry.UseVisualStyleBackColor = True
        '
        'GBoxSkladniki
        '
        Me.GBoxSkladniki.Controls.Add(Me.PnlSkladniki)
        Me.GBoxSkladniki.Controls.Add(Me.Panel2)
        Me.GBoxSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxSkladniki.Location = New System.Drawing.Point(0, 162)
        Me.GBoxSkladniki.Name = "GBoxSkladniki"
        Me.GBoxSkladniki.Size = New System.Drawing.Size(1106, 425)
        Me.GBoxSkladniki.TabIndex = 6
        Me.GBoxSkladniki.TabStop = False
        '
        'PnlSkladniki
        '
        Me.PnlSkladniki.Controls.Add(Me.TabSkladniki)
        Me.PnlSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlSkladniki.Location = New System.Drawing.Point(3, 50)
        Me.PnlSkladniki.Name = "PnlSkladniki"
        Me.PnlSkladniki.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.PnlSkladniki.Size = New System.Drawing.Size(1100, 372)
        Me.PnlSkladniki.TabIndex = 3
        '
        'TabSkladniki
        '
        Me.TabSkladniki.Controls.Add(Me.TabTypyMiernikow)
        Me.TabSkladniki.Controls.Add(Me.TabSkladnikiMierniki)
        Me.TabSkladniki.Controls.Add(Me.TabSkladnikiSkladniki)
        Me.TabSkladniki.Controls.Add(Me.TabSkladnikiDod)
        Me.TabSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabSkladniki.Location = New System.Drawing.Point(8, 0)
        Me.TabSkladniki.Name = "TabSkladniki"
        Me.TabSkladniki.SelectedIndex = 0
        Me.TabSkladniki.Size = New System.Drawing.Size(1084, 372)
        Me.TabSkladniki.TabIndex = 5
        Me.TabSkladniki.Tag = ""
        '
        'TabTypyMiernikow
        '
        Me.TabTypyMiernikow.Controls.Add(Me.ListVTypyMiernikow)
        Me.TabTypyMiernikow.Location = New System.Drawing.Point(4, 25)
        Me.TabTypyMiernikow.Name = "TabTypyMiernikow"
        Me.TabTypyMiernikow.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTypyMiernikow.Size = New System.Drawing.Size(1076, 343)
        Me.TabTypyMiernikow.TabIndex = 3
        Me.TabTypyMiernikow.Text = "Rodzaje mierników"
        Me.TabTypyMiernikow.UseVisualStyleBackColor = True
        '
        'ListVTypyMiernikow
        '
        Me.ListVTypyMiernikow.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwaTypuMiernika, Me.CHTypMiernikaInnaDataOdDo})
        Me.ListVTypyMiernikow.ContextMenuStrip = Me.CtxMnuStripListVRm
        Me.ListVTypyMiernikow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVTypyMiernikow.FullRowSelect = True
        Me.ListVTypyMiernikow.HideSelection = False
        Me.ListVTypyMiernikow.Location = New System.Drawing.Point(3, 3)
        Me.ListVTypyMiernikow.MultiSelect = False
        Me.ListVTypyMiernikow.Name = "ListVTypyMiernikow"
        Me.ListVTypyMiernikow.Size = New System.Drawing.Size(1070, 337)
        Me.ListVTypyMiernikow.TabIndex = 5
        Me.ListVTypyMiernikow.UseCompatibleStateImageBehavior = False
        Me.ListVTypyMiernikow.View = System.Windows.Forms.View.Details
        '
        'CHNazwaTypuMiernika
        '
        Me.CHNazwaTypuMiernika.Text = "Nazwa "
        Me.CHNazwaTypuMiernika.Width = 300
        '
        'CHTypMiernikaInnaDataOdDo
        '
        Me.CHTypMiernikaInnaDataOdDo.Text = "Inny okres"
        Me.CHTypMiernikaInnaDataOdDo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHTypMiernikaInnaDataOdDo.Width = 80
        '
        'CtxMnuStripListVRm
        '
        Me.CtxMnuStripListVRm.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuStripListVRm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripListVRmOpen})
        Me.CtxMnuStripListVRm.Name = "CtxMnuStripListVSkladniki"
        Me.CtxMnuStripListVRm.Size = New System.Drawing.Size(126, 30)
        '
        'CtxMnuStripListVRmOpen
        '
        Me.CtxMnuStripListVRmOpen.Image = My.Resources.Resources.Open
        Me.CtxMnuStripListVRmOpen.Name = "CtxMnuStripListVRmOpen"
        Me.CtxMnuStripListVRmOpen.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuStripListVRmOpen.Tag = "OPENRODZAJMIERNIKA"
        Me.CtxMnuStripListVRmOpen.Text = "Edycja"
        '
        'TabSkladnikiMierniki
        '
        Me.TabSkladnikiMierniki.Controls.Add(Me.ListVSkladnikiMierniki)
        Me.TabSkladnikiMierniki.Location = New System.Drawing.Point(4, 25)
        Me.TabSkladnikiMierniki.Name = "TabSkladnikiMierniki"
        Me.TabSkladnikiMierniki.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSkladnikiMierniki.Size = New System.Drawing.Size(1076, 343)
        Me.TabSkladnikiMierniki.TabIndex = 0
        Me.TabSkladnikiMierniki.Text = "Składniki (opomiarowane)"
        Me.TabSkladnikiMierniki.UseVisualStyleBackColor = True
        '
        'ListVSkladnikiMierniki
        '
        Me.ListVSkladnikiMierniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwaSkladnika})
        Me.ListVSkladnikiMierniki.ContextMenuStrip = Me.CtxMnuStripListVSkladnikiOp
        Me.ListVSkladnikiMierniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVSkladnikiMierniki.FullRowSelect = True
        Me.ListVSkladnikiMierniki.HideSelection = False
        Me.ListVSkladnikiMierniki.Location = New System.Drawing.Point(3, 3)
        Me.ListVSkladnikiMierniki.MultiSelect = False
        Me.ListVSkladnikiMierniki.Name = "ListVSkladnikiMierniki"
        Me.ListVSkladnikiMierniki.Size = New System.Drawing.Size(1070, 337)
        Me.ListVSkladnikiMierniki.TabIndex = 4
        Me.ListVSkladnikiMierniki.UseCompatibleStateImageBehavior = False
        Me.ListVSkladnikiMierniki.View = System.Windows.Forms.View.Details
        '
        'CHNazwaSkladnika
        '
        Me.CHNazwaSkladnika.Text = "Nazwa składnika"
        Me.CHNazwaSkladnika.Width = 300
        '
        'CtxMnuStripListVSkladnikiOp
        '
        Me.CtxMnuStripListVSkladnikiOp.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuStripListVSkladnikiOp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripListVSkladnikiOpOpen})
        Me.CtxMnuStripListVSkladnikiOp.Name = "CtxMnuStripListVSkladniki"
        Me.CtxMnuStripListVSkladnikiOp.Size = New System.Drawing.Size(126, 30)
        '
        'CtxMnuStripListVSkladnikiOpOpen
        '
        Me.CtxMnuStripListVSkladnikiOpOpen.Image = My.Resources.Resources.Open
        Me.CtxMnuStripListVSkladnikiOpOpen.Name = "CtxMnuStripListVSkladnikiOpOpen"
        Me.CtxMnuStripListVSkladnikiOpOpen.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuStripListVSkladnikiOpOpen.Tag = "OPENSKLADNIKOP"
        Me.CtxMnuStripListVSkladnikiOpOpen.Text = "Edycja"
        '
        'TabSkladnikiSkladniki
        '
        Me.TabSkladnikiSkladniki.Controls.Add(Me.ListVSkladnikiSkladniki)
        Me.TabSkladnikiSkladniki.Location = New System.Drawing.Point(4, 25)
        Me.TabSkladnikiSkladniki.Name = "TabSkladnikiSkladniki"
        Me.TabSkladnikiSkladniki.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSkladnikiSkladniki.Size = New System.Drawing.Size(1076, 343)
        Me.TabSkladnikiSkladniki.TabIndex = 1
        Me.TabSkladnikiSkladniki.Text = "Składniki (podział kosztów)"
        Me.TabSkladnikiSkladniki.UseVisualStyleBackColor = True
        '
        'ListVSkladnikiSkladniki
        '
        Me.ListVSkladnikiSkladniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListVSkladnikiSkladniki.ContextMenuStrip = Me.CtxMnuStripListVSkladnikiPk
        Me.ListVSkladnikiSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVSkladnikiSkladniki.FullRowSelect = True
        Me.ListVSkladnikiSkladniki.HideSelection = False
        Me.ListVSkladnikiSkladniki.Location = New System.Drawing.Point(3, 3)
        Me.ListVSkladnikiSkladniki.MultiSelect = False
        Me.ListVSkladnikiSkladniki.Name = "ListVSkladnikiSkladniki"
        Me.ListVSkladnikiSkladniki.Size = New System.Drawing.Size(1070, 337)
        Me.ListVSkladnikiSkladniki.TabIndex = 5
        Me.ListVSkladnikiSkladniki.UseCompatibleStateImageBehavior = False
        Me.ListVSkladnikiSkladniki.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nazwa składnika"
        Me.ColumnHeader1.Width = 300
        '
        'CtxMnuStripListVSkladnikiPk
        '
        Me.CtxMnuStripListVSkladnikiPk.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuStripListVSkladnikiPk.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripListVSkladnikiPkOpen})
        Me.CtxMnuStripListVSkladnikiPk.Name = "CtxMnuStripListVSkladniki"
        Me.CtxMnuStripListVSkladnikiPk.Size = New System.Drawing.Size(126, 30)
        '
        'CtxMnuStripListVSkladnikiPkOpen
        '
        Me.CtxMnuStripListVSkladnikiPkOpen.Image = My.Resources.Resources.Open
        Me.CtxMnuStripListVSkladnikiPkOpen.Name = "CtxMnuStripListVSkladnikiPkOpen"
        Me.CtxMnuStripListVSkladnikiPkOpen.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuStripListVSkladnikiPkOpen.Tag = "OPENSKLADNIKPK"
        Me.CtxMnuStripListVSkladnikiPkOpen.Text = "Edycja"
        '
        'TabSkladnikiDod
        '
        Me.TabSkladnikiDod.Controls.Add(Me.ListVSkladnikiDod)
        Me.TabSkladnikiDod.Location = New System.Drawing.Point(4, 25)
        Me.TabSkladnikiDod.Name = "TabSkladnikiDod"
        Me.TabSkladnikiDod.Size = New System.Drawing.Size(1076, 343)
        Me.TabSkladnikiDod.TabIndex = 2
        Me.TabSkladnikiDod.Text = "Dodatkowe opłaty"
        Me.TabSkladnikiDod.UseVisualStyleBackColor = True
        '
        'ListVSkladnikiDod
        '
        Me.ListVSkladnikiDod.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListVSkladnikiDod.ContextMenuStrip = Me.CtxMnuStripListVSkladnikiDod
        Me.ListVSkladnikiDod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVSkladnikiDod.FullRowSelect = True
        Me.ListVSkladnikiDod.HideSelection = False
        Me.ListVSkladnikiDod.Location = New System.Drawing.Point(0, 0)
        Me.ListVSkladnikiDod.MultiSelect = False
        Me.ListVSkladnikiDod.Name = "ListVSkladnikiDod"
        Me.ListVSkladnikiDod.Size = New System.Drawing.Size(1076, 343)
        Me.ListVSkladnikiDod.TabIndex = 5
        Me.ListVSkladnikiDod.UseCompatibleStateImageBehavior = False
        Me.ListVSkladnikiDod.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nazwa składnika"
        Me.ColumnHeader2.Width = 300
        '
        'CtxMnuStripListVSkladnikiDod
        '
        Me.CtxMnuStripListVSkladnikiDod.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuStripListVSkladnikiDod.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripListVSkladnikiDodOpen})
        Me.CtxMnuStripListVSkladnikiDod.Name = "CtxMnuStripListVSkladniki"
        Me.CtxMnuStripListVSkladnikiDod.Size = New System.Drawing.Size(126, 30)
        '
        'CtxMnuStripListVSkladnikiDodOpen
        '
        Me.CtxMnuStripListVSkladnikiDodOpen.Image = My.Resources.Resources.Open
        Me.CtxMnuStripListVSkladnikiDodOpen.Name = "CtxMnuStripListVSkladnikiDodOpen"
        Me.CtxMnuStripListVSkladnikiDodOpen.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuStripListVSkladnikiDodOpen.Tag = "OPENSKLADNIKDOD"
        Me.CtxMnuStripListVSkladnikiDodOpen.Text = "Edycja"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TBarSkladniki)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 18)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.Panel2.Size = New System.Drawing.Size(1100, 32)
        Me.Panel2.TabIndex = 2
        '
        'TBarSkladniki
        '
        Me.TBarSkladniki.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarSkladniki.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarSkladnikiBtOpenRm, Me.TBarSkladnikiBtOpenOp, Me.TBarSkladnikiBtOpenPk, Me.TBarSkladnikiBtOpenDod})
        Me.TBarSkladniki.Divider = False
        Me.TBarSkladniki.DropDownArrows = True
        Me.TBarSkladniki.ImageList = Me.ImgListTBar
        Me.TBarSkladniki.Location = New System.Drawing.Point(10, 0)
        Me.TBarSkladniki.Name = "TBarSkladniki"
        Me.TBarSkladniki.ShowToolTips = True
        Me.TBarSkladniki.Size = New System.Drawing.Size(1090, 26)
        Me.TBarSkladniki.TabIndex = 0
        '
        'TBarSkladnikiBtOpenRm
        '
        Me.TBarSkladnikiBtOpenRm.ImageIndex = 1
        Me.TBarSkladnikiBtOpenRm.Name = "TBarSkladnikiBtOpenRm"
        Me.TBarSkladnikiBtOpenRm.Tag = "OPENRODZAJMIERNIKA"
        '
        'TBarSkladnikiBtOpenOp
        '
        Me.TBarSkladnikiBtOpenOp.ImageIndex = 1
        Me.TBarSkladnikiBtOpenOp.Name = "TBarSkladnikiBtOpenOp"
        Me.TBarSkladnikiBtOpenOp.Tag = "OPENSKLADNIKOP"
        '
        'TBarSkladnikiBtOpenPk
        '
        Me.TBarSkladnikiBtOpenPk.ImageIndex = 1
        Me.TBarSkladnikiBtOpenPk.Name = "TBarSkladnikiBtOpenPk"
        Me.TBarSkladnikiBtOpenPk.Tag = "OPENSKLADNIKPK"
        '
        'TBarSkladnikiBtOpenDod
        '
        Me.TBarSkladnikiBtOpenDod.ImageIndex = 1
        Me.TBarSkladnikiBtOpenDod.Name = "TBarSkladnikiBtOpenDod"
        Me.TBarSkladnikiBtOpenDod.Tag = "OPENSKLADNIKDOD"
        '
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "")
        Me.ImgListTBar.Images.SetKeyName(1, "")
        Me.ImgListTBar.Images.SetKeyName(2, "")
        Me.ImgListTBar.Images.SetKeyName(3, "")
        Me.ImgListTBar.Images.SetKeyName(4, "Restore.ico")
        Me.ImgListTBar.Images.SetKeyName(5, "Print16.ico")
        Me.ImgListTBar.Images.SetKeyName(6, "SendMail.ico")
        '
        'GBoxParam01
        '
        Me.GBoxParam01.Controls.Add(Me.Label1)
        Me.GBoxParam01.Controls.Add(Me.DtDataZdarzenia)
        Me.GBoxParam01.Controls.Add(Me.ChkOkresFa)
        Me.GBoxParam01.Controls.Add(Me.LblTerminPlatnosci)
        Me.GBoxParam01.Controls.Add(Me.DtTerminPlatnosci)
        Me.GBoxParam01.Controls.Add(Me.LblDataDo)
        Me.GBoxParam01.Controls.Add(Me.DtDataDo)
        Me.GBoxParam01.Controls.Add(Me.LblDataOd)
        Me.GBoxParam01.Controls.Add(Me.DtDataOd)
        Me.GBoxParam01.Controls.Add(Me.LblDataRozliczenia)
        Me.GBoxParam01.Controls.Add(Me.DtDataRozliczenia)
        Me.GBoxParam01.Controls.Add(Me.LblOkres)
        Me.GBoxParam01.Controls.Add(Me.CboOkres)
        Me.GBoxParam01.Controls.Add(Me.LblNazwa)
        Me.GBoxParam01.Controls.Add(Me.TxtNazwa)
        Me.GBoxParam01.Controls.Add(Me.CboTypRozliczenia)
        Me.GBoxParam01.Controls.Add(Me.LblTypRozliczenia)
        Me.GBoxParam01.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxParam01.Location = New System.Drawing.Point(0, 0)
        Me.GBoxParam01.Name = "GBoxParam01"
        Me.GBoxParam01.Size = New System.Drawing.Size(1106, 162)
        Me.GBoxParam01.TabIndex = 0
        Me.GBoxParam01.TabStop = False
        '
        'ChkOkresFa
        '
        Me.ChkOkresFa.AutoSize = True
        Me.ChkOkresFa.Location = New System.Drawing.Point(764, 108)
        Me.ChkOkresFa.Name = "ChkOkresFa"
        Me.ChkOkresFa.Size = New System.Drawing.Size(85, 20)
        Me.ChkOkresFa.TabIndex = 57
        Me.ChkOkresFa.Text = "Okres FA"
        Me.ChkOkresFa.UseVisualStyleBackColor = True
        '
        'LblTerminPlatnosci
        '
        Me.LblTerminPlatnosci.AutoSize = True
        Me.LblTerminPlatnosci.Location = New System.Drawing.Point(653, 22)
        Me.LblTerminPlatnosci.Name = "LblTerminPlatnosci"
        Me.LblTerminPlatnosci.Size = New System.Drawing.Size(109, 16)
        Me.LblTerminPlatnosci.TabIndex = 56
        Me.LblTerminPlatnosci.Text = "Termin płatności"
        '
        'DtTerminPlatnosci
        '
        Me.DtTerminPlatnosci.CustomFormat = "yyyy-MM-dd"
        Me.DtTerminPlatnosci.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTerminPlatnosci.Location = New System.Drawing.Point(653, 43)
        Me.DtTerminPlatnosci.Name = "DtTerminPlatnosci"
        Me.DtTerminPlatnosci.Size = New System.Drawing.Size(105, 22)
        Me.DtTerminPlatnosci.TabIndex = 4
        Me.DtTerminPlatnosci.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.AutoSize = True
        Me.LblDataDo.Location = New System.Drawing.Point(653, 84)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(52, 16)
        Me.LblDataDo.TabIndex = 54
        Me.LblDataDo.Text = "do dnia"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(653, 106)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataDo.TabIndex = 6
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataOd
        '
        Me.LblDataOd.AutoSize = True
        Me.LblDataOd.Location = New System.Drawing.Point(533, 84)
        Me.LblDataOd.Name = "LblDataOd"
        Me.LblDataOd.Size = New System.Drawing.Size(54, 16)
        Me.LblDataOd.TabIndex = 52
        Me.LblDataOd.Text = "Od dnia"
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(533, 106)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataOd.TabIndex = 5
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataRozliczenia
        '
        Me.LblDataRozliczenia.AutoSize = True
        Me.LblDataRozliczenia.Location = New System.Drawing.Point(533, 22)
        Me.LblDataRozliczenia.Name = "LblDataRozliczenia"
        Me.LblDataRozliczenia.Size = New System.Drawing.Size(102, 16)
        Me.LblDataRozliczenia.TabIndex = 50
        Me.LblDataRozliczenia.Text = "Data rozliczenia"
        '
        'DtDataRozliczenia
        '
        Me.DtDataRozliczenia.CustomFormat = "yyyy-MM-dd"
        Me.DtDataRozliczenia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataRozliczenia.Location = New System.Drawing.Point(533, 43)
        Me.DtDataRozliczenia.Name = "DtDataRozliczenia"
        Me.DtDataRozliczenia.Size = New System.Drawing.Size(105, 22)
        Me.DtDataRozliczenia.TabIndex = 3
        Me.DtDataRozliczenia.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblOkres
        '
        Me.LblOkres.AutoSize = True
        Me.LblOkres.Location = New System.Drawing.Point(408, 21)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(43, 16)
        Me.LblOkres.TabIndex = 49
        Me.LblOkres.Text = "Okres"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(408, 42)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(101, 24)
        Me.CboOkres.TabIndex = 2
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(19, 84)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(48, 16)
        Me.LblNazwa.TabIndex = 29
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(19, 106)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(490, 22)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = ""
        '
        'CboTypRozliczenia
        '
        Me.CboTypRozliczenia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypRozliczenia.Location = New System.Drawing.Point(19, 42)
        Me.CboTypRozliczenia.Name = "CboTypRozliczenia"
        Me.CboTypRozliczenia.Size = New System.Drawing.Size(371, 24)
        Me.CboTypRozliczenia.TabIndex = 0
        Me.CboTypRozliczenia.Tag = "DEFAULT"
        '
        'LblTypRozliczenia
        '
        Me.LblTypRozliczenia.AutoSize = True
        Me.LblTypRozliczenia.Location = New System.Drawing.Point(19, 21)
        Me.LblTypRozliczenia.Name = "LblTypRozliczenia"
        Me.LblTypRozliczenia.Size = New System.Drawing.Size(97, 16)
        Me.LblTypRozliczenia.TabIndex = 27
        Me.LblTypRozliczenia.Text = "Typ rozliczenia"
        '
        'TabDokumenty
        '
        Me.TabDokumenty.Controls.Add(Me.GBoxDokumenty)
        Me.TabDokumenty.Location = New System.Drawing.Point(4, 25)
        Me.TabDokumenty.Name = "TabDokumenty"
        Me.TabDokumenty.Size = New System.Drawing.Size(1106, 587)
        Me.TabDokumenty.TabIndex = 1
        Me.TabDokumenty.Tag = "DOKUMENTY"
        Me.TabDokumenty.Text = "Dokumenty rozliczeń"
        Me.TabDokumenty.UseVisualStyleBackColor = True
        '
        'GBoxDokumenty
        '
        Me.GBoxDokumenty.Controls.Add(Me.PnlListVDokumenty)
        Me.GBoxDokumenty.Controls.Add(Me.PnlTBar)
        Me.GBoxDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDokumenty.Name = "GBoxDokumenty"
        Me.GBoxDokumenty.Size = New System.Drawing.Size(1106, 587)
        Me.GBoxDokumenty.TabIndex = 8
        Me.GBoxDokumenty.TabStop = False
        '
        'PnlListVDokumenty
        '
        Me.PnlListVDokumenty.Controls.Add(Me.ListVDokumenty)
        Me.PnlListVDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListVDokumenty.Location = New System.Drawing.Point(3, 50)
        Me.PnlListVDokumenty.Name = "PnlListVDokumenty"
        Me.PnlListVDokumenty.Size = New System.Drawing.Size(1100, 534)
        Me.PnlListVDokumenty.TabIndex = 3
        '
        'ListVDokumenty
        '
        Me.ListVDokumenty.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHDokumentyNrDokumentu, Me.CHDokumentyBudynek, Me.CHDokumentyLokal, Me.CHDokumentyPlatnik, Me.CHDokumentyWrZaliczek, Me.CHDokumentyWrKosztow, Me.CHDokumentyWrWynik, Me.CHDokumentyWrZuzycia, Me.CHDokumentyWrNiedobory})
        Me.ListVDokumenty.ContextMenuStrip = Me.CtxMnuStripListVDokumenty
        Me.ListVDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVDokumenty.FullRowSelect = True
        Me.ListVDokumenty.HideSelection = False
        Me.ListVDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.ListVDokumenty.Name = "ListVDokumenty"
        Me.ListVDokumenty.Size = New System.Drawing.Size(1100, 534)
        Me.ListVDokumenty.TabIndex = 4
        Me.ListVDokumenty.UseCompatibleStateImageBehavior = False
        Me.ListVDokumenty.View = System.Windows.Forms.View.Details
        '
        'CHDokumentyNrDokumentu
        '
        Me.CHDokumentyNrDokumentu.Text = "Nr dokumentu"
        Me.CHDokumentyNrDokumentu.Width = 120
        '
        'CHDokumentyBudynek
        '
        Me.CHDokumentyBudynek.Text = "Budynek"
        Me.CHDokumentyBudynek.Width = 200
        '
        'CHDokumentyLokal
        '
        Me.CHDokumentyLokal.Text = "Lokal"
        Me.CHDokumentyLokal.Width = 150
        '
        'CHDokumentyPlatnik
        '
        Me.CHDokumentyPlatnik.Text = "Płatnik"
        Me.CHDokumentyPlatnik.Width = 200
        '
        'CHDokumentyWrZaliczek
        '
        Me.CHDokumentyWrZaliczek.Text = "Zaliczki"
        Me.CHDokumentyWrZaliczek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHDokumentyWrZaliczek.Width = 100
        '
        'CHDokumentyWrKosztow
        '
        Me.CHDokumentyWrKosztow.Text = "Koszty"
        Me.CHDokumentyWrKosztow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHDokumentyWrKosztow.Width = 100
        '
        'CHDokumentyWrWynik
        '
        Me.CHDokumentyWrWynik.Text = "Wynik"
        Me.CHDokumentyWrWynik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHDokumentyWrWynik.Width = 100
        '
        'CHDokumentyWrZuzycia
        '
        Me.CHDokumentyWrZuzycia.Text = "Koszt / zużycie"
        Me.CHDokumentyWrZuzycia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHDokumentyWrZuzycia.Width = 100
        '
        'CHDokumentyWrNiedobory
        '
        Me.CHDokumentyWrNiedobory.Text = "Niedobory"
        Me.CHDokumentyWrNiedobory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHDokumentyWrNiedobory.Width = 100
        '
        'CtxMnuStripListVDokumenty
        '
        Me.CtxMnuStripListVDokumenty.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuStripListVDokumenty.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripListVDokumentyNew, Me.CtxMnuStripListVDokumentyOpen, Me.CtxMnuStripListVDokumentySep01, Me.CtxMnuStripListVDokumentyDelete})
        Me.CtxMnuStripListVDokumenty.Name = "CtxMnuStripListVDokumenty"
        Me.CtxMnuStripListVDokumenty.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.CtxMnuStripListVDokumenty.Size = New System.Drawing.Size(128, 88)
        '
        'CtxMnuStripListVDokumentyNew
        '
        Me.CtxMnuStripListVDokumentyNew.Image = My.Resources.Resources._New
        Me.CtxMnuStripListVDokumentyNew.Name = "CtxMnuStripListVDokumentyNew"
        Me.CtxMnuStripListVDokumentyNew.Size = New System.Drawing.Size(127, 26)
        Me.CtxMnuStripListVDokumentyNew.Tag = "NEWDOKUMENT"
        Me.CtxMnuStripListVDokumentyNew.Text = "Dodaj "
        '
        'CtxMnuStripListVDokumentyOpen
        '
        Me.CtxMnuStripListVDokumentyOpen.Image = My.Resources.Resources.Open
        Me.CtxMnuStripListVDokumentyOpen.Name = "CtxMnuStripListVDokumentyOpen"
        Me.CtxMnuStripListVDokumentyOpen.Size = New System.Drawing.Size(127, 26)
        Me.CtxMnuStripListVDokumentyOpen.Tag = "OPENDOKUMENT"
        Me.CtxMnuStripListVDokumentyOpen.Text = "Edycja"
        '
        'CtxMnuStripListVDokumentySep01
        '
        Me.CtxMnuStripListVDokumentySep01.Name = "CtxMnuStripListVDokumentySep01"
        Me.CtxMnuStripListVDokumentySep01.Size = New System.Drawing.Size(124, 6)
        '
        'CtxMnuStripListVDokumentyDelete
        '
        Me.CtxMnuStripListVDokumentyDelete.Image = My.Resources.Resources.Delete
        Me.CtxMnuStripListVDokumentyDelete.Name = "CtxMnuStripListVDokumentyDelete"
        Me.CtxMnuStripListVDokumentyDelete.Size = New System.Drawing.Size(127, 26)
        Me.CtxMnuStripListVDokumentyDelete.Tag = "DELETEDOKUMENT"
        Me.CtxMnuStripListVDokumentyDelete.Text = "Usuń"
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBarDokumenty)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(3, 18)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.PnlTBar.Size = New System.Drawing.Size(1100, 32)
        Me.PnlTBar.TabIndex = 2
        '
        'TBarDokumenty
        '
        Me.TBarDokumenty.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarDokumenty.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarBtDokumentyNew, Me.TBarBtDokumentyOpen, Me.TBarBtDokumentySep02, Me.TBarBtDokumentyDelete, Me.TBarBtDokumentySep03, Me.TBarBtDokumentyPrzelicz, Me.TBarBtDokumentySep04, Me.TBarBtDokumentyPrint, Me.TBarBtDokumentySendDokument})
        Me.TBarDokumenty.Divider = False
        Me.TBarDokumenty.DropDownArrows = True
        Me.TBarDokumenty.ImageList = Me.ImgListTBar
        Me.TBarDokumenty.Location = New System.Drawing.Point(10, 0)
        Me.TBarDokumenty.Name = "TBarDokumenty"
        Me.TBarDokumenty.ShowToolTips = True
        Me.TBarDokumenty.Size = New System.Drawing.Size(1090, 26)
        Me.TBarDokumenty.TabIndex = 0
        '
        'TBarBtDokumentyNew
        '
        Me.TBarBtDokumentyNew.ImageIndex = 0
        Me.TBarBtDokumentyNew.Name = "TBarBtDokumentyNew"
        Me.TBarBtDokumentyNew.Tag = "NEWDOKUMENT"
        Me.TBarBtDokumentyNew.ToolTipText = "Nowy dokument rozliczenia [Insert]"
        '
        'TBarBtDokumentyOpen
        '
        Me.TBarBtDokumentyOpen.ImageIndex = 1
        Me.TBarBtDokumentyOpen.Name = "TBarBtDokumentyOpen"
        Me.TBarBtDokumentyOpen.Tag = "OPENDOKUMENT"
        Me.TBarBtDokumentyOpen.ToolTipText = "Edycja [F2]"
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
        'TBarBtDokumentySep03
        '
        Me.TBarBtDokumentySep03.Name = "TBarBtDokumentySep03"
        Me.TBarBtDokumentySep03.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtDokumentyPrzelicz
        '
        Me.TBarBtDokumentyPrzelicz.ImageIndex = 3
        Me.TBarBtDokumentyPrzelicz.Name = "TBarBtDokumentyPrzelicz"
        Me.TBarBtDokumentyPrzelicz.Tag = "PRZELICZ"
        Me.TBarBtDokumentyPrzelicz.ToolTipText = "Przelicz rozliczenie"
        '
        'TBarBtDokumentySep04
        '
        Me.TBarBtDokumentySep04.Name = "TBarBtDokumentySep04"
        Me.TBarBtDokumentySep04.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtDokumentyPrint
        '
        Me.TBarBtDokumentyPrint.ImageIndex = 5
        Me.TBarBtDokumentyPrint.Name = "TBarBtDokumentyPrint"
        Me.TBarBtDokumentyPrint.Tag = "PRINTDOKUMENT"
        Me.TBarBtDokumentyPrint.ToolTipText = "Drukuj zaznaczony dokument"
        '
        'TBarBtDokumentySendDokument
        '
        Me.TBarBtDokumentySendDokument.ImageIndex = 6
        Me.TBarBtDokumentySendDokument.Name = "TBarBtDokumentySendDokument"
        Me.TBarBtDokumentySendDokument.Tag = "SENDDOKUMENT"
        Me.TBarBtDokumentySendDokument.ToolTipText = "Wyślij zaznaczony dokument pocztą e-mail"
        '
        'TabWskazania
        '
        Me.TabWskazania.Controls.Add(Me.PnlWskazaniaFill)
        Me.TabWskazania.Controls.Add(Me.PnlWskazaniaTop)
        Me.TabWskazania.Location = New System.Drawing.Point(4, 25)
        Me.TabWskazania.Name = "TabWskazania"
        Me.TabWskazania.Size = New System.Drawing.Size(1106, 587)
        Me.TabWskazania.TabIndex = 2
        Me.TabWskazania.Text = "Wskazania miernikow"
        Me.TabWskazania.UseVisualStyleBackColor = True
        '
        'PnlWskazaniaFill
        '
        Me.PnlWskazaniaFill.Controls.Add(Me.GBoxWskazania)
        Me.PnlWskazaniaFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlWskazaniaFill.Location = New System.Drawing.Point(0, 34)
        Me.PnlWskazaniaFill.Name = "PnlWskazaniaFill"
        Me.PnlWskazaniaFill.Size = New System.Drawing.Size(1106, 553)
        Me.PnlWskazaniaFill.TabIndex = 1
        '
        'GBoxWskazania
        '
        Me.GBoxWskazania.Controls.Add(Me.TxtStanAkt)
        Me.GBoxWskazania.Controls.Add(Me.ListVWskazania)
        Me.GBoxWskazania.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxWskazania.Location = New System.Drawing.Point(0, 0)
        Me.GBoxWskazania.Name = "GBoxWskazania"
        Me.GBoxWskazania.Size = New System.Drawing.Size(1106, 553)
        Me.GBoxWskazania.TabIndex = 0
        Me.GBoxWskazania.TabStop = False
        '
        'TxtStanAkt
        '
        Me.TxtStanAkt.Location = New System.Drawing.Point(723, 45)
        Me.TxtStanAkt.MaxLength = 12
        Me.TxtStanAkt.Name = "TxtStanAkt"
        Me.TxtStanAkt.Size = New System.Drawing.Size(100, 22)
        Me.TxtStanAkt.TabIndex = 1
        Me.TxtStanAkt.Text = "0"
        Me.TxtStanAkt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtStanAkt.Visible = False
        '
        'ListVWskazania
        '
        Me.ListVWskazania.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHWskazaniaLokal, Me.CHWskazaniaPlatnik, Me.CHWskazaniaMiernik, Me.CHWskazaniaStanP, Me.CHWskazaniaStanAkt, Me.CHWskazaniaZuzycie, Me.CHWskazaniaWsp})
        Me.ListVWskazania.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVWskazania.FullRowSelect = True
        Me.ListVWskazania.HideSelection = False
        Me.ListVWskazania.Location = New System.Drawing.Point(3, 18)
        Me.ListVWskazania.MultiSelect = False
        Me.ListVWskazania.Name = "ListVWskazania"
        Me.ListVWskazania.Size = New System.Drawing.Size(1100, 532)
        Me.ListVWskazania.SmallImageList = Me.ImgListWskazania
        Me.ListVWskazania.TabIndex = 0
        Me.ListVWskazania.UseCompatibleStateImageBehavior = False
        Me.ListVWskazania.View = System.Windows.Forms.View.Details
        '
        'CHWskazaniaLokal
        '
        Me.CHWskazaniaLokal.Text = "Lokal"
        Me.CHWskazaniaLokal.Width = 300
        '
        'CHWskazaniaPlatnik
        '
        Me.CHWskazaniaPlatnik.Text = "Płatnik"
        Me.CHWskazaniaPlatnik.Width = 200
        '
        'CHWskazaniaMiernik
        '
        Me.CHWskazaniaMiernik.Text = "Miernik"
        Me.CHWskazaniaMiernik.Width = 120
        '
        'CHWskazaniaStanP
        '
        Me.CHWskazaniaStanP.Text = "Stan pop."
        Me.CHWskazaniaStanP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWskazaniaStanP.Width = 100
        '
        'CHWskazaniaStanAkt
        '
        Me.CHWskazaniaStanAkt.Text = "Stan akt. [Ent.]"
        Me.CHWskazaniaStanAkt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWskazaniaStanAkt.Width = 100
        '
        'CHWskazaniaZuzycie
        '
        Me.CHWskazaniaZuzycie.Text = "Ilość"
        Me.CHWskazaniaZuzycie.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWskazaniaZuzycie.Width = 80
        '
        'CHWskazaniaWsp
        '
        Me.CHWskazaniaWsp.Text = "Wsp. * Wsk."
        Me.CHWskazaniaWsp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWskazaniaWsp.Width = 100
        '
        'ImgListWskazania
        '
        Me.ImgListWskazania.ImageStream = CType(resources.GetObject("ImgListWskazania.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListWskazania.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListWskazania.Images.SetKeyName(0, "Ok.ico")
        Me.ImgListWskazania.Images.SetKeyName(1, "Help.ico")
        Me.ImgListWskazania.Images.SetKeyName(2, "ExecuteSql.ico")
        '
        'PnlWskazaniaTop
        '
        Me.PnlWskazaniaTop.Controls.Add(Me.ToolStripWskazania)
        Me.PnlWskazaniaTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlWskazaniaTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlWskazaniaTop.Name = "PnlWskazaniaTop"
        Me.PnlWskazaniaTop.Size = New System.Drawing.Size(1106, 34)
        Me.PnlWskazaniaTop.TabIndex = 0
        '
        'ToolStripWskazania
        '
        Me.ToolStripWskazania.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripWskazania.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStripWskazania.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripWskazaniaImport, Me.ToolStripWskazaniaExportPV2})
        Me.ToolStripWskazania.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripWskazania.Name = "ToolStripWskazania"
        Me.ToolStripWskazania.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripWskazania.Size = New System.Drawing.Size(1106, 34)
        Me.ToolStripWskazania.Stretch = True
        Me.ToolStripWskazania.TabIndex = 0
        Me.ToolStripWskazania.Text = "ToolStrip1"
        '
        'ToolStripWskazaniaImport
        '
        Me.ToolStripWskazaniaImport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWskazaniaImport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripWskazaniaImportPlik, Me.ToolStripWskazaniaImportNotatnik})
        Me.ToolStripWskazaniaImport.Image = CType(resources.GetObject("ToolStripWskazaniaImport.Image"), System.Drawing.Image)
        Me.ToolStripWskazaniaImport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripWskazaniaImport.Name = "ToolStripWskazaniaImport"
        Me.ToolStripWskazaniaImport.Size = New System.Drawing.Size(34, 31)
        Me.ToolStripWskazaniaImport.Text = "ToolStripDropDownButton1"
        Me.ToolStripWskazaniaImport.ToolTipText = "Importuj wskazania mierników"
        '
        'ToolStripWskazaniaImportPlik
        '
        Me.ToolStripWskazaniaImportPlik.Image = My.Resources.Resources.Open
        Me.ToolStripWskazaniaImportPlik.Name = "ToolStripWskazaniaImportPlik"
        Me.ToolStripWskazaniaImportPlik.Size = New System.Drawing.Size(365, 26)
        Me.ToolStripWskazaniaImportPlik.Tag = "IMPORTWSKAZANIAPLIK"
        Me.ToolStripWskazaniaImportPlik.Text = "Importuj wskazania mierników z pliku"
        '
        'ToolStripWskazaniaImportNotatnik
        '
        Me.ToolStripWskazaniaImportNotatnik.Image = My.Resources.Resources.HandWrite
        Me.ToolStripWskazaniaImportNotatnik.Name = "ToolStripWskazaniaImportNotatnik"
        Me.ToolStripWskazaniaImportNotatnik.Size = New System.Drawing.Size(365, 26)
        Me.ToolStripWskazaniaImportNotatnik.Tag = "IMPORTWSKAZANIANOTATNIK"
        Me.ToolStripWskazaniaImportNotatnik.Text = "Importuj wskazania z notatnika odczytów"
        '
        'ToolStripWskazaniaExportPV2
        '
        Me.ToolStripWskazaniaExportPV2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripWskazaniaExportPV2.Image = CType(resources.GetObject("ToolStripWskazaniaExportPV2.Image"), System.Drawing.Image)
        Me.ToolStripWskazaniaExportPV2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripWskazaniaExportPV2.Name = "ToolStripWskazaniaExportPV2"
        Me.ToolStripWskazaniaExportPV2.Size = New System.Drawing.Size(29, 31)
        Me.ToolStripWskazaniaExportPV2.Tag = "EXPORTWSKAZANIA"
        Me.ToolStripWskazaniaExportPV2.ToolTipText = "Eksportuj wskazania mierników do pliku"
        '
        'TabPodsumowanie
        '
        Me.TabPodsumowanie.Controls.Add(Me.GBoxPodsumowanie)
        Me.TabPodsumowanie.Location = New System.Drawing.Point(4, 25)
        Me.TabPodsumowanie.Name = "TabPodsumowanie"
        Me.TabPodsumowanie.Size = New System.Drawing.Size(1106, 587)
        Me.TabPodsumowanie.TabIndex = 3
        Me.TabPodsumowanie.Text = "Zestawienie składników"
        Me.TabPodsumowanie.UseVisualStyleBackColor = True
        '
        'GBoxPodsumowanie
        '
        Me.GBoxPodsumowanie.Controls.Add(Me.ListVPodsumowanie)
        Me.GBoxPodsumowanie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxPodsumowanie.Location = New System.Drawing.Point(0, 0)
        Me.GBoxPodsumowanie.Name = "GBoxPodsumowanie"
        Me.GBoxPodsumowanie.Size = New System.Drawing.Size(1106, 587)
        Me.GBoxPodsumowanie.TabIndex = 0
        Me.GBoxPodsumowanie.TabStop = False
        '
        'ListVPodsumowanie
        '
        Me.ListVPodsumowanie.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHPodsumowanieNazwa, Me.CHPodsumowanieIlosc, Me.CHPodsumowanieJm, Me.CHPodsumowanieStawkaVat, Me.CHPodsumowanieWrNetto, Me.CHPodsumowanieWrVat, Me.CHPodsumowanieWrBrutto})
        Me.ListVPodsumowanie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVPodsumowanie.FullRowSelect = True
        Me.ListVPodsumowanie.HideSelection = False
        Me.ListVPodsumowanie.Location = New System.Drawing.Point(3, 18)
        Me.ListVPodsumowanie.Name = "ListVPodsumowanie"
        Me.ListVPodsumowanie.Size = New System.Drawing.Size(1100, 566)
        Me.ListVPodsumowanie.TabIndex = 5
        Me.ListVPodsumowanie.UseCompatibleStateImageBehavior = False
        Me.ListVPodsumowanie.View = System.Windows.Forms.View.Details
        '
        'CHPodsumowanieNazwa
        '
        Me.CHPodsumowanieNazwa.Text = "Nazwa"
        Me.CHPodsumowanieNazwa.Width = 200
        '
        'CHPodsumowanieIlosc
        '
        Me.CHPodsumowanieIlosc.Text = "Ilość"
        Me.CHPodsumowanieIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPodsumowanieIlosc.Width = 100
        '
        'CHPodsumowanieJm
        '
        Me.CHPodsumowanieJm.Text = "J. m."
        Me.CHPodsumowanieJm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHPodsumowanieJm.Width = 80
        '
        'CHPodsumowanieStawkaVat
        '
        Me.CHPodsumowanieStawkaVat.Text = "St. vat"
        Me.CHPodsumowanieStawkaVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHPodsumowanieStawkaVat.Width = 80
        '
        'CHPodsumowanieWrNetto
        '
        Me.CHPodsumowanieWrNetto.Text = "Wartość netto"
        Me.CHPodsumowanieWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPodsumowanieWrNetto.Width = 120
        '
        'CHPodsumowanieWrVat
        '
        Me.CHPodsumowanieWrVat.Text = "Wartość vat"
        Me.CHPodsumowanieWrVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPodsumowanieWrVat.Width = 100
        '
        'CHPodsumowanieWrBrutto
        '
        Me.CHPodsumowanieWrBrutto.Text = "Wartość brutto"
        Me.CHPodsumowanieWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPodsumowanieWrBrutto.Width = 120
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        Me.ImgListV.Images.SetKeyName(1, "")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(764, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 16)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Data sprzedaży"
        '
        'DtDataZdarzenia
        '
        Me.DtDataZdarzenia.CustomFormat = "yyyy-MM-dd"
        Me.DtDataZdarzenia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataZdarzenia.Location = New System.Drawing.Point(764, 43)
        Me.DtDataZdarzenia.Name = "DtDataZdarzenia"
        Me.DtDataZdarzenia.Size = New System.Drawing.Size(105, 22)
        Me.DtDataZdarzenia.TabIndex = 58
        Me.DtDataZdarzenia.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'frmRozliczenie
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(1114, 653)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRozliczenie"
        Me.Text = "Rozliczenie"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.Tab.ResumeLayout(False)
        Me.TabParametry.ResumeLayout(False)
        Me.GBoxSkladniki.ResumeLayout(False)
        Me.PnlSkladniki.ResumeLayout(False)
        Me.TabSkladniki.ResumeLayout(False)
        Me.TabTypyMiernikow.ResumeLayout(False)
        Me.CtxMnuStripListVRm.ResumeLayout(False)
        Me.TabSkladnikiMierniki.ResumeLayout(False)
        Me.CtxMnuStripListVSkladnikiOp.ResumeLayout(False)
        Me.TabSkladnikiSkladniki.ResumeLayout(False)
        Me.CtxMnuStripListVSkladnikiPk.ResumeLayout(False)
        Me.TabSkladnikiDod.ResumeLayout(False)
        Me.CtxMnuStripListVSkladnikiDod.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GBoxParam01.ResumeLayout(False)
        Me.GBoxParam01.PerformLayout()
        Me.TabDokumenty.ResumeLayout(False)
        Me.GBoxDokumenty.ResumeLayout(False)
        Me.PnlListVDokumenty.ResumeLayout(False)
        Me.CtxMnuStripListVDokumenty.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.TabWskazania.ResumeLayout(False)
        Me.PnlWskazaniaFill.ResumeLayout(False)
        Me.GBoxWskazania.ResumeLayout(False)
        Me.GBoxWskazania.PerformLayout()
        Me.PnlWskazaniaTop.ResumeLayout(False)
        Me.PnlWskazaniaTop.PerformLayout()
        Me.ToolStripWskazania.ResumeLayout(False)
        Me.ToolStripWskazania.PerformLayout()
        Me.TabPodsumowanie.ResumeLayout(False)
        Me.GBoxPodsumowanie.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
