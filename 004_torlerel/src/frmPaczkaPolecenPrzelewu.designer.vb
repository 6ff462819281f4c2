<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPaczkaPolecenPrzelewu
    Inherits torlerel.frmBaseDbItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPaczkaPolecenPrzelewu))
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHDataPrzelewu = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHZlec = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHBenef = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHKwota = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHTytul = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuListV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuListVNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuNew = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuNewNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuNewLstZob = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuNewSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuNewAllEw = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuNewLstZobAllEw = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsBtNew = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CtxMnuListVOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuListVDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVSep02 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuListVWidok = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuWidok = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuWidokZlecBenef = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuWidokRachunki = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVSep03 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuListVNarzedzia = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuNarzedzia = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuNarzedziaZmianaDaty = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsBtNarzedzia = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlBottom = New System.Windows.Forms.Panel()
        Me.TxtKwotaPolecen = New System.Windows.Forms.Label()
        Me.LblKwotaPolecen = New System.Windows.Forms.Label()
        Me.TxtIloscPolecen = New System.Windows.Forms.Label()
        Me.LblIloscPolecen = New System.Windows.Forms.Label()
        Me.PnlTBar = New System.Windows.Forms.Panel()
        Me.TsListV = New System.Windows.Forms.ToolStrip()
        Me.TsBtOpen = New System.Windows.Forms.ToolStripButton()
        Me.TsBtSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsBtDelete = New System.Windows.Forms.ToolStripButton()
        Me.TsBtSep02 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsBtWidoki = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TsBtSep03 = New System.Windows.Forms.ToolStripSeparator()
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.CboBank = New System.Windows.Forms.ComboBox()
        Me.LblBank = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtData = New System.Windows.Forms.DateTimePicker()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CHKwotaVat = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PanelFill.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.CtxMnuListV.SuspendLayout()
        Me.CtxMnuNew.SuspendLayout()
        Me.CtxMnuWidok.SuspendLayout()
        Me.CtxMnuNarzedzia.SuspendLayout()
        Me.PnlBottom.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.TsListV.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(1169, 635)
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.PnlListV)
        Me.PnlFill.Controls.Add(Me.PnlBottom)
        Me.PnlFill.Controls.Add(Me.PnlTBar)
        Me.PnlFill.Controls.Add(Me.PnlTop)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(1169, 635)
        Me.PnlFill.TabIndex = 0
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListV)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(0, 110)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(1169, 481)
        Me.PnlListV.TabIndex = 3
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHDataPrzelewu, Me.CHZlec, Me.CHBenef, Me.CHKwota, Me.CHKwotaVat, Me.CHTytul})
        Me.ListV.ContextMenuStrip = Me.CtxMnuListV
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(0, 0)
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(1169, 481)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 3
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHDataPrzelewu
        '
        Me.CHDataPrzelewu.Text = "Data przelewu"
        Me.CHDataPrzelewu.Width = 100
        '
        'CHZlec
        '
        Me.CHZlec.Text = "Zleceniodawca"
        Me.CHZlec.Width = 300
        '
        'CHBenef
        '
        Me.CHBenef.Text = "Beneficjent"
        Me.CHBenef.Width = 300
        '
        'CHKwota
        '
        Me.CHKwota.Text = "Kwota"
        Me.CHKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHKwota.Width = 100
        '
        'CHTytul
        '
        Me.CHTytul.Text = "Tytuł przelewu"
        Me.CHTytul.Width = 220
        '
        'CtxMnuListV
        '
        Me.CtxMnuListV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuListVNew, Me.CtxMnuListVOpen, Me.CtxMnuListVSep01, Me.CtxMnuListVDelete, Me.CtxMnuListVSep02, Me.CtxMnuListVWidok, Me.CtxMnuListVSep03, Me.CtxMnuListVNarzedzia})
        Me.CtxMnuListV.Name = "CtxMnuListV"
        Me.CtxMnuListV.Size = New System.Drawing.Size(155, 132)
        '
        'CtxMnuListVNew
        '
        Me.CtxMnuListVNew.DropDown = Me.CtxMnuNew
        Me.CtxMnuListVNew.Image = My.Resources.Resources._New
        Me.CtxMnuListVNew.Name = "CtxMnuListVNew"
        Me.CtxMnuListVNew.Size = New System.Drawing.Size(154, 22)
        Me.CtxMnuListVNew.Text = "Dodaj"
        '
        'CtxMnuNew
        '
        Me.CtxMnuNew.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuNewNew, Me.CtxMnuNewLstZob, Me.CtxMnuNewSep01, Me.CtxMnuNewAllEw, Me.CtxMnuNewLstZobAllEw})
        Me.CtxMnuNew.Name = "ContextMenuStrip1"
        Me.CtxMnuNew.OwnerItem = Me.CtxMnuListVNew
        Me.CtxMnuNew.Size = New System.Drawing.Size(311, 98)
        '
        'CtxMnuNewNew
        '
        Me.CtxMnuNewNew.Image = My.Resources.Resources._New
        Me.CtxMnuNewNew.Name = "CtxMnuNewNew"
        Me.CtxMnuNewNew.Size = New System.Drawing.Size(310, 22)
        Me.CtxMnuNewNew.Tag = "NEW"
        Me.CtxMnuNewNew.Text = "Dodaj"
        '
        'CtxMnuNewLstZob
        '
        Me.CtxMnuNewLstZob.Image = My.Resources.Resources.NewView
        Me.CtxMnuNewLstZob.Name = "CtxMnuNewLstZob"
        Me.CtxMnuNewLstZob.Size = New System.Drawing.Size(310, 22)
        Me.CtxMnuNewLstZob.Tag = "NEWLSTZOB"
        Me.CtxMnuNewLstZob.Text = "Dodaj z listy zobowiązań"
        '
        'CtxMnuNewSep01
        '
        Me.CtxMnuNewSep01.Name = "CtxMnuNewSep01"
        Me.CtxMnuNewSep01.Size = New System.Drawing.Size(307, 6)
        '
        'CtxMnuNewAllEw
        '
        Me.CtxMnuNewAllEw.Image = My.Resources.Resources.NewKp
        Me.CtxMnuNewAllEw.Name = "CtxMnuNewAllEw"
        Me.CtxMnuNewAllEw.Size = New System.Drawing.Size(310, 22)
        Me.CtxMnuNewAllEw.Tag = "NEWALLEW"
        Me.CtxMnuNewAllEw.Text = "Dodaj z wybranej ewidencji"
        '
        'CtxMnuNewLstZobAllEw
        '
        Me.CtxMnuNewLstZobAllEw.Image = My.Resources.Resources.NewView
        Me.CtxMnuNewLstZobAllEw.Name = "CtxMnuNewLstZobAllEw"
        Me.CtxMnuNewLstZobAllEw.Size = New System.Drawing.Size(310, 22)
        Me.CtxMnuNewLstZobAllEw.Tag = "NEWLSTZOBALLEW"
        Me.CtxMnuNewLstZobAllEw.Text = "Dodaj z globalnej listy zobowiązań"
        '
        'TsBtNew
        '
        Me.TsBtNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtNew.DropDown = Me.CtxMnuNew
        Me.TsBtNew.Image = My.Resources.Resources._New
        Me.TsBtNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtNew.Name = "TsBtNew"
        Me.TsBtNew.Size = New System.Drawing.Size(29, 22)
        Me.TsBtNew.Tag = ""
        Me.TsBtNew.ToolTipText = "Dodaj"
        '
        'CtxMnuListVOpen
        '
        Me.CtxMnuListVOpen.Image = My.Resources.Resources.Open16
        Me.CtxMnuListVOpen.Name = "CtxMnuListVOpen"
        Me.CtxMnuListVOpen.Size = New System.Drawing.Size(154, 22)
        Me.CtxMnuListVOpen.Tag = "OPEN"
        Me.CtxMnuListVOpen.Text = "Edycja"
        '
        'CtxMnuListVSep01
        '
        Me.CtxMnuListVSep01.Name = "CtxMnuListVSep01"
        Me.CtxMnuListVSep01.Size = New System.Drawing.Size(151, 6)
        '
        'CtxMnuListVDelete
        '
        Me.CtxMnuListVDelete.Image = My.Resources.Resources.Delete16
        Me.CtxMnuListVDelete.Name = "CtxMnuListVDelete"
        Me.CtxMnuListVDelete.Size = New System.Drawing.Size(154, 22)
        Me.CtxMnuListVDelete.Tag = "DELETE"
        Me.CtxMnuListVDelete.Text = "Usuń"
        '
        'CtxMnuListVSep02
        '
        Me.CtxMnuListVSep02.Name = "CtxMnuListVSep02"
        Me.CtxMnuListVSep02.Size = New System.Drawing.Size(151, 6)
        '
        'CtxMnuListVWidok
        '
        Me.CtxMnuListVWidok.DropDown = Me.CtxMnuWidok
        Me.CtxMnuListVWidok.Image = My.Resources.Resources.SqlTable
        Me.CtxMnuListVWidok.Name = "CtxMnuListVWidok"
        Me.CtxMnuListVWidok.Size = New System.Drawing.Size(154, 22)
        Me.CtxMnuListVWidok.Text = "Widok"
        '
        'CtxMnuWidok
        '
        Me.CtxMnuWidok.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuWidokZlecBenef, Me.CtxMnuWidokRachunki})
        Me.CtxMnuWidok.Name = "CtxMnuWidok"
        Me.CtxMnuWidok.OwnerItem = Me.TsBtWidoki
        Me.CtxMnuWidok.Size = New System.Drawing.Size(324, 48)
        '
        'CtxMnuWidokZlecBenef
        '
        Me.CtxMnuWidokZlecBenef.Name = "CtxMnuWidokZlecBenef"
        Me.CtxMnuWidokZlecBenef.Size = New System.Drawing.Size(323, 22)
        Me.CtxMnuWidokZlecBenef.Tag = "WIDOKZLECBENEF"
        Me.CtxMnuWidokZlecBenef.Text = "Widok - zleceniodawca / beneficjent"
        '
        'CtxMnuWidokRachunki
        '
        Me.CtxMnuWidokRachunki.Name = "CtxMnuWidokRachunki"
        Me.CtxMnuWidokRachunki.Size = New System.Drawing.Size(323, 22)
        Me.CtxMnuWidokRachunki.Tag = "WIDOKRACHUNKI"
        Me.CtxMnuWidokRachunki.Text = "Widok - rachunki"
        '
        'CtxMnuListVSep03
        '
        Me.CtxMnuListVSep03.Name = "CtxMnuListVSep03"
        Me.CtxMnuListVSep03.Size = New System.Drawing.Size(151, 6)
        '
        'CtxMnuListVNarzedzia
        '
        Me.CtxMnuListVNarzedzia.DropDown = Me.CtxMnuNarzedzia
        Me.CtxMnuListVNarzedzia.Image = My.Resources.Resources.Tools16
        Me.CtxMnuListVNarzedzia.Name = "CtxMnuListVNarzedzia"
        Me.CtxMnuListVNarzedzia.Size = New System.Drawing.Size(154, 22)
        Me.CtxMnuListVNarzedzia.Text = "Narzędzia"
        '
        'CtxMnuNarzedzia
        '
        Me.CtxMnuNarzedzia.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuNarzedziaZmianaDaty})
        Me.CtxMnuNarzedzia.Name = "CtxMnuNarzedzia"
        Me.CtxMnuNarzedzia.OwnerItem = Me.CtxMnuListVNarzedzia
        Me.CtxMnuNarzedzia.Size = New System.Drawing.Size(223, 26)
        '
        'CtxMnuNarzedziaZmianaDaty
        '
        Me.CtxMnuNarzedziaZmianaDaty.Name = "CtxMnuNarzedziaZmianaDaty"
        Me.CtxMnuNarzedziaZmianaDaty.Size = New System.Drawing.Size(222, 22)
        Me.CtxMnuNarzedziaZmianaDaty.Tag = "ZMIANADATY"
        Me.CtxMnuNarzedziaZmianaDaty.Text = "Zmień daty realizacji"
        '
        'TsBtNarzedzia
        '
        Me.TsBtNarzedzia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtNarzedzia.DropDown = Me.CtxMnuNarzedzia
        Me.TsBtNarzedzia.Image = My.Resources.Resources.Tools16
        Me.TsBtNarzedzia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtNarzedzia.Name = "TsBtNarzedzia"
        Me.TsBtNarzedzia.Size = New System.Drawing.Size(29, 22)
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "Forsa.ico")
        Me.ImgListV.Images.SetKeyName(1, "Help.ico")
        '
        'PnlBottom
        '
        Me.PnlBottom.Controls.Add(Me.TxtKwotaPolecen)
        Me.PnlBottom.Controls.Add(Me.LblKwotaPolecen)
        Me.PnlBottom.Controls.Add(Me.TxtIloscPolecen)
        Me.PnlBottom.Controls.Add(Me.LblIloscPolecen)
        Me.PnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlBottom.Location = New System.Drawing.Point(0, 591)
        Me.PnlBottom.Name = "PnlBottom"
        Me.PnlBottom.Size = New System.Drawing.Size(1169, 44)
        Me.PnlBottom.TabIndex = 2
        '
        'TxtKwotaPolecen
        '
        Me.TxtKwotaPolecen.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKwotaPolecen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtKwotaPolecen.Location = New System.Drawing.Point(240, 9)
        Me.TxtKwotaPolecen.Name = "TxtKwotaPolecen"
        Me.TxtKwotaPolecen.Size = New System.Drawing.Size(110, 23)
        Me.TxtKwotaPolecen.TabIndex = 10
        Me.TxtKwotaPolecen.Text = "0,00"
        Me.TxtKwotaPolecen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblKwotaPolecen
        '
        Me.LblKwotaPolecen.AutoSize = True
        Me.LblKwotaPolecen.Location = New System.Drawing.Point(188, 12)
        Me.LblKwotaPolecen.Name = "LblKwotaPolecen"
        Me.LblKwotaPolecen.Size = New System.Drawing.Size(46, 17)
        Me.LblKwotaPolecen.TabIndex = 9
        Me.LblKwotaPolecen.Text = "Kwota"
        '
        'TxtIloscPolecen
        '
        Me.TxtIloscPolecen.BackColor = System.Drawing.SystemColors.Window
        Me.TxtIloscPolecen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtIloscPolecen.Location = New System.Drawing.Point(112, 9)
        Me.TxtIloscPolecen.Name = "TxtIloscPolecen"
        Me.TxtIloscPolecen.Size = New System.Drawing.Size(51, 23)
        Me.TxtIloscPolecen.TabIndex = 8
        Me.TxtIloscPolecen.Text = "0"
        Me.TxtIloscPolecen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblIloscPolecen
        '
        Me.LblIloscPolecen.AutoSize = True
        Me.LblIloscPolecen.Location = New System.Drawing.Point(9, 12)
        Me.LblIloscPolecen.Name = "LblIloscPolecen"
        Me.LblIloscPolecen.Size = New System.Drawing.Size(90, 17)
        Me.LblIloscPolecen.TabIndex = 7
        Me.LblIloscPolecen.Text = "Ilość poleceń"
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TsListV)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(0, 81)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Size = New System.Drawing.Size(1169, 29)
        Me.PnlTBar.TabIndex = 1
        '
        'TsListV
        '
        Me.TsListV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsBtNew, Me.TsBtOpen, Me.TsBtSep01, Me.TsBtDelete, Me.TsBtSep02, Me.TsBtWidoki, Me.TsBtSep03, Me.TsBtNarzedzia})
        Me.TsListV.Location = New System.Drawing.Point(0, 0)
        Me.TsListV.Name = "TsListV"
        Me.TsListV.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.TsListV.Size = New System.Drawing.Size(1169, 25)
        Me.TsListV.TabIndex = 0
        '
        'TsBtOpen
        '
        Me.TsBtOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtOpen.Image = My.Resources.Resources.Open16
        Me.TsBtOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtOpen.Name = "TsBtOpen"
        Me.TsBtOpen.Size = New System.Drawing.Size(23, 22)
        Me.TsBtOpen.Tag = "OPEN"
        Me.TsBtOpen.ToolTipText = "Edycja"
        '
        'TsBtSep01
        '
        Me.TsBtSep01.Name = "TsBtSep01"
        Me.TsBtSep01.Size = New System.Drawing.Size(6, 25)
        '
        'TsBtDelete
        '
        Me.TsBtDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtDelete.Image = My.Resources.Resources.Delete16
        Me.TsBtDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtDelete.Name = "TsBtDelete"
        Me.TsBtDelete.Size = New System.Drawing.Size(23, 22)
        Me.TsBtDelete.Tag = "DELETE"
        Me.TsBtDelete.ToolTipText = "Usuń"
        '
        'TsBtSep02
        '
        Me.TsBtSep02.Name = "TsBtSep02"
        Me.TsBtSep02.Size = New System.Drawing.Size(6, 25)
        '
        'TsBtWidoki
        '
        Me.TsBtWidoki.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtWidoki.DropDown = Me.CtxMnuWidok
        Me.TsBtWidoki.Image = My.Resources.Resources.PageWidth
        Me.TsBtWidoki.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtWidoki.Name = "TsBtWidoki"
        Me.TsBtWidoki.Size = New System.Drawing.Size(29, 22)
        Me.TsBtWidoki.Text = "ToolStripDropDownButton1"
        Me.TsBtWidoki.ToolTipText = "Widoki"
        '
        'TsBtSep03
        '
        Me.TsBtSep03.Name = "TsBtSep03"
        Me.TsBtSep03.Size = New System.Drawing.Size(6, 25)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(1169, 81)
        Me.PnlTop.TabIndex = 0
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.CboBank)
        Me.GBoxTop.Controls.Add(Me.LblBank)
        Me.GBoxTop.Controls.Add(Me.Label3)
        Me.GBoxTop.Controls.Add(Me.DtData)
        Me.GBoxTop.Controls.Add(Me.TxtNazwa)
        Me.GBoxTop.Controls.Add(Me.Label1)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(1169, 81)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        '
        'CboBank
        '
        Me.CboBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBank.FormattingEnabled = True
        Me.CboBank.Location = New System.Drawing.Point(12, 37)
        Me.CboBank.Name = "CboBank"
        Me.CboBank.Size = New System.Drawing.Size(334, 24)
        Me.CboBank.TabIndex = 0
        '
        'LblBank
        '
        Me.LblBank.AutoSize = True
        Me.LblBank.Location = New System.Drawing.Point(9, 15)
        Me.LblBank.Name = "LblBank"
        Me.LblBank.Size = New System.Drawing.Size(40, 17)
        Me.LblBank.TabIndex = 6
        Me.LblBank.Text = "Bank"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(355, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Data paczki"
        '
        'DtData
        '
        Me.DtData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtData.Location = New System.Drawing.Point(355, 39)
        Me.DtData.Name = "DtData"
        Me.DtData.Size = New System.Drawing.Size(106, 22)
        Me.DtData.TabIndex = 1
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(467, 39)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(690, 22)
        Me.TxtNazwa.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(464, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nazwa / opis"
        '
        'CHKwotaVat
        '
        Me.CHKwotaVat.Text = "Vat"
        Me.CHKwotaVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHKwotaVat.Width = 80
        '
        'frmPaczkaPolecenPrzelewu
        '
        Me.ClientSize = New System.Drawing.Size(1169, 672)
        Me.Name = "frmPaczkaPolecenPrzelewu"
        Me.Text = "Paczka poleceń przelewu"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.CtxMnuListV.ResumeLayout(False)
        Me.CtxMnuNew.ResumeLayout(False)
        Me.CtxMnuWidok.ResumeLayout(False)
        Me.CtxMnuNarzedzia.ResumeLayout(False)
        Me.PnlBottom.ResumeLayout(False)
        Me.PnlBottom.PerformLayout()
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.TsListV.ResumeLayout(False)
        Me.TsListV.PerformLayout()
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents PnlBottom As System.Windows.Forms.Panel
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtData As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblBank As System.Windows.Forms.Label
    Friend WithEvents TsListV As System.Windows.Forms.ToolStrip
    Friend WithEvents TsBtOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsBtDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents CHDataPrzelewu As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHZlec As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHBenef As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKwota As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHTytul As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents TxtIloscPolecen As System.Windows.Forms.Label
    Friend WithEvents LblIloscPolecen As System.Windows.Forms.Label
    Friend WithEvents TxtKwotaPolecen As System.Windows.Forms.Label
    Friend WithEvents LblKwotaPolecen As System.Windows.Forms.Label
    Friend WithEvents TsBtSep02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsBtWidoki As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CboBank As System.Windows.Forms.ComboBox
    Friend WithEvents TsBtNew As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CtxMnuListV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuNew As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuNewNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuNewLstZob As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuNewSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuNewAllEw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuNewLstZobAllEw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuListVDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVSep02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuListVWidok As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVSep03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuListVNarzedzia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuNarzedzia As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuNarzedziaZmianaDaty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsBtNarzedzia As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TsBtSep03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuWidok As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuWidokZlecBenef As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuWidokRachunki As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CHKwotaVat As System.Windows.Forms.ColumnHeader
End Class
