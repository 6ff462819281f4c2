<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmGlosowanie
    Inherits torlerel.frmBaseDbItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlosowanie))
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabOgolne = New System.Windows.Forms.TabPage()
        Me.BtZalacznikAddDel = New System.Windows.Forms.Button()
        Me.ImgLstBt = New System.Windows.Forms.ImageList(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.BtZalacznik = New System.Windows.Forms.Button()
        Me.TxtZalacznik = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtTresc = New System.Windows.Forms.TextBox()
        Me.CboSposob = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CboRodzaj = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtData = New System.Windows.Forms.DateTimePicker()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabGlosy = New System.Windows.Forms.TabPage()
        Me.PnlGlosy = New System.Windows.Forms.Panel()
        Me.PnlGlosyFill = New System.Windows.Forms.Panel()
        Me.ListVGlosy = New System.Windows.Forms.ListView()
        Me.CHGlosyGlosujacy = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHGlosyAdres = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHGlosyGlosZa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHGlosyGlosPrzeciw = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHGlosyData = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHGlosyUdzial = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHGlosyElvonix = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuListVGlosy = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuListVGlosyNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVGlosyOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVGlosySep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuListVGlosyDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuListVGlosyGlosZa = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVGlosyGlosPrzeciw = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVGlosyGlosBrak = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuListVGlosyEmailGl = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.TSGlosy = New System.Windows.Forms.ToolStrip()
        Me.TSGlosyNew = New System.Windows.Forms.ToolStripButton()
        Me.TSGlosyOpen = New System.Windows.Forms.ToolStripButton()
        Me.TSGlosyDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsGlosyPrint = New System.Windows.Forms.ToolStripButton()
        Me.PnlGlosyBottom = New System.Windows.Forms.Panel()
        Me.GBoxBottom = New System.Windows.Forms.GroupBox()
        Me.BtDataPodjecia = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtGlosyWiekszosc = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtGlosyAll = New System.Windows.Forms.Label()
        Me.TxtGlosyPrzeciw = New System.Windows.Forms.Label()
        Me.TxtGlosyZa = New System.Windows.Forms.Label()
        Me.TabWyniki = New System.Windows.Forms.TabPage()
        Me.ListVWyniki = New System.Windows.Forms.ListView()
        Me.CHWynikiLp = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHWynikiGlosujacy = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHWynikiAdres = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHWynikiData = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHWynikiUdzialGlos = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHWynikiNarastProc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolTipWyliczDate = New System.Windows.Forms.ToolTip(Me.components)
        Me.ChkElvonix = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabOgolne.SuspendLayout()
        Me.TabGlosy.SuspendLayout()
        Me.PnlGlosy.SuspendLayout()
        Me.PnlGlosyFill.SuspendLayout()
        Me.CtxMnuListVGlosy.SuspendLayout()
        Me.TSGlosy.SuspendLayout()
        Me.PnlGlosyBottom.SuspendLayout()
        Me.GBoxBottom.SuspendLayout()
        Me.TabWyniki.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(1017, 639)
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.Tab)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(1017, 639)
        Me.PnlMain.TabIndex = 0
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabOgolne)
        Me.Tab.Controls.Add(Me.TabGlosy)
        Me.Tab.Controls.Add(Me.TabWyniki)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(1017, 639)
        Me.Tab.TabIndex = 0
        '
        'TabOgolne
        '
        Me.TabOgolne.Controls.Add(Me.ChkElvonix)
        Me.TabOgolne.Controls.Add(Me.BtZalacznikAddDel)
        Me.TabOgolne.Controls.Add(Me.Label8)
        Me.TabOgolne.Controls.Add(Me.BtZalacznik)
        Me.TabOgolne.Controls.Add(Me.TxtZalacznik)
        Me.TabOgolne.Controls.Add(Me.Label7)
        Me.TabOgolne.Controls.Add(Me.TxtTresc)
        Me.TabOgolne.Controls.Add(Me.CboSposob)
        Me.TabOgolne.Controls.Add(Me.Label6)
        Me.TabOgolne.Controls.Add(Me.CboRodzaj)
        Me.TabOgolne.Controls.Add(Me.Label5)
        Me.TabOgolne.Controls.Add(Me.Label4)
        Me.TabOgolne.Controls.Add(Me.DtDataDo)
        Me.TabOgolne.Controls.Add(Me.Label3)
        Me.TabOgolne.Controls.Add(Me.DtDataOd)
        Me.TabOgolne.Controls.Add(Me.Label2)
        Me.TabOgolne.Controls.Add(Me.DtData)
        Me.TabOgolne.Controls.Add(Me.TxtNazwa)
        Me.TabOgolne.Controls.Add(Me.Label1)
        Me.TabOgolne.Location = New System.Drawing.Point(4, 25)
        Me.TabOgolne.Name = "TabOgolne"
        Me.TabOgolne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOgolne.Size = New System.Drawing.Size(1009, 610)
        Me.TabOgolne.TabIndex = 0
        Me.TabOgolne.Text = "Ogólne"
        Me.TabOgolne.UseVisualStyleBackColor = True
        '
        'BtZalacznikAddDel
        '
        Me.BtZalacznikAddDel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtZalacznikAddDel.ImageIndex = 0
        Me.BtZalacznikAddDel.ImageList = Me.ImgLstBt
        Me.BtZalacznikAddDel.Location = New System.Drawing.Point(11, 568)
        Me.BtZalacznikAddDel.Name = "BtZalacznikAddDel"
        Me.BtZalacznikAddDel.Size = New System.Drawing.Size(23, 24)
        Me.BtZalacznikAddDel.TabIndex = 19
        Me.BtZalacznikAddDel.UseVisualStyleBackColor = True
        '
        'ImgLstBt
        '
        Me.ImgLstBt.ImageStream = CType(resources.GetObject("ImgLstBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstBt.Images.SetKeyName(0, "New.ico")
        Me.ImgLstBt.Images.SetKeyName(1, "OPENFOLD.ICO")
        Me.ImgLstBt.Images.SetKeyName(2, "Delete.ico")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(38, 547)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(141, 15)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Załącznik / treść uchwały"
        '
        'BtZalacznik
        '
        Me.BtZalacznik.Image = My.Resources.Resources.Preview
        Me.BtZalacznik.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtZalacznik.Location = New System.Drawing.Point(966, 552)
        Me.BtZalacznik.Name = "BtZalacznik"
        Me.BtZalacznik.Size = New System.Drawing.Size(35, 40)
        Me.BtZalacznik.TabIndex = 17
        Me.BtZalacznik.UseVisualStyleBackColor = True
        '
        'TxtZalacznik
        '
        Me.TxtZalacznik.BackColor = System.Drawing.SystemColors.Window
        Me.TxtZalacznik.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtZalacznik.Location = New System.Drawing.Point(40, 568)
        Me.TxtZalacznik.Name = "TxtZalacznik"
        Me.TxtZalacznik.Size = New System.Drawing.Size(920, 24)
        Me.TxtZalacznik.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 15)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Opis uchwały"
        '
        'TxtTresc
        '
        Me.TxtTresc.AcceptsReturn = True
        Me.TxtTresc.AcceptsTab = True
        Me.TxtTresc.Location = New System.Drawing.Point(11, 173)
        Me.TxtTresc.Multiline = True
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(990, 356)
        Me.TxtTresc.TabIndex = 12
        '
        'CboSposob
        '
        Me.CboSposob.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposob.FormattingEnabled = True
        Me.CboSposob.Location = New System.Drawing.Point(611, 106)
        Me.CboSposob.Name = "CboSposob"
        Me.CboSposob.Size = New System.Drawing.Size(227, 24)
        Me.CboSposob.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(608, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Sposób głosowania"
        '
        'CboRodzaj
        '
        Me.CboRodzaj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzaj.FormattingEnabled = True
        Me.CboRodzaj.Location = New System.Drawing.Point(393, 106)
        Me.CboRodzaj.Name = "CboRodzaj"
        Me.CboRodzaj.Size = New System.Drawing.Size(212, 24)
        Me.CboRodzaj.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(393, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Rodzaj"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(262, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 15)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Koniec głosowania"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDo.Location = New System.Drawing.Point(265, 106)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(122, 20)
        Me.DtDataDo.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(119, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Początek głosowania"
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOd.Location = New System.Drawing.Point(122, 106)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(137, 20)
        Me.DtDataOd.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Data"
        '
        'DtData
        '
        Me.DtData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtData.Location = New System.Drawing.Point(11, 106)
        Me.DtData.Name = "DtData"
        Me.DtData.Size = New System.Drawing.Size(105, 20)
        Me.DtData.TabIndex = 2
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(11, 32)
        Me.TxtNazwa.MaxLength = 250
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(990, 20)
        Me.TxtNazwa.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nazwa / tytuł"
        '
        'TabGlosy
        '
        Me.TabGlosy.Controls.Add(Me.PnlGlosy)
        Me.TabGlosy.Location = New System.Drawing.Point(4, 25)
        Me.TabGlosy.Name = "TabGlosy"
        Me.TabGlosy.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGlosy.Size = New System.Drawing.Size(1009, 610)
        Me.TabGlosy.TabIndex = 1
        Me.TabGlosy.Text = "Głosy"
        Me.TabGlosy.UseVisualStyleBackColor = True
        '
        'PnlGlosy
        '
        Me.PnlGlosy.Controls.Add(Me.PnlGlosyFill)
        Me.PnlGlosy.Controls.Add(Me.PnlGlosyBottom)
        Me.PnlGlosy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlGlosy.Location = New System.Drawing.Point(3, 3)
        Me.PnlGlosy.Name = "PnlGlosy"
        Me.PnlGlosy.Size = New System.Drawing.Size(1003, 604)
        Me.PnlGlosy.TabIndex = 0
        '
        'PnlGlosyFill
        '
        Me.PnlGlosyFill.Controls.Add(Me.ListVGlosy)
        Me.PnlGlosyFill.Controls.Add(Me.TSGlosy)
        Me.PnlGlosyFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlGlosyFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlGlosyFill.Name = "PnlGlosyFill"
        Me.PnlGlosyFill.Size = New System.Drawing.Size(1003, 554)
        Me.PnlGlosyFill.TabIndex = 3
        '
        'ListVGlosy
        '
        Me.ListVGlosy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHGlosyGlosujacy, Me.CHGlosyAdres, Me.CHGlosyGlosZa, Me.CHGlosyGlosPrzeciw, Me.CHGlosyData, Me.CHGlosyUdzial, Me.CHGlosyElvonix})
        Me.ListVGlosy.ContextMenuStrip = Me.CtxMnuListVGlosy
        Me.ListVGlosy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVGlosy.FullRowSelect = True
        Me.ListVGlosy.HideSelection = False
        Me.ListVGlosy.Location = New System.Drawing.Point(0, 27)
        Me.ListVGlosy.MultiSelect = False
        Me.ListVGlosy.Name = "ListVGlosy"
        Me.ListVGlosy.Size = New System.Drawing.Size(1003, 527)
        Me.ListVGlosy.SmallImageList = Me.ImgListV
        Me.ListVGlosy.TabIndex = 0
        Me.ListVGlosy.UseCompatibleStateImageBehavior = False
        Me.ListVGlosy.View = System.Windows.Forms.View.Details
        '
        'CHGlosyGlosujacy
        '
        Me.CHGlosyGlosujacy.Text = "Głosujący"
        Me.CHGlosyGlosujacy.Width = 220
        '
        'CHGlosyAdres
        '
        Me.CHGlosyAdres.Text = "Adres"
        Me.CHGlosyAdres.Width = 250
        '
        'CHGlosyGlosZa
        '
        Me.CHGlosyGlosZa.Text = "Za"
        Me.CHGlosyGlosZa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHGlosyGlosZa.Width = 100
        '
        'CHGlosyGlosPrzeciw
        '
        Me.CHGlosyGlosPrzeciw.Text = "Przeciw"
        Me.CHGlosyGlosPrzeciw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHGlosyGlosPrzeciw.Width = 100
        '
        'CHGlosyData
        '
        Me.CHGlosyData.Text = "Data"
        Me.CHGlosyData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHGlosyData.Width = 80
        '
        'CHGlosyUdzial
        '
        Me.CHGlosyUdzial.Text = "Udział / głos"
        Me.CHGlosyUdzial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHGlosyUdzial.Width = 100
        '
        'CHGlosyElvonix
        '
        Me.CHGlosyElvonix.Text = "ELVONIX"
        Me.CHGlosyElvonix.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CtxMnuListVGlosy
        '
        Me.CtxMnuListVGlosy.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuListVGlosy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuListVGlosyNew, Me.CtxMnuListVGlosyOpen, Me.CtxMnuListVGlosySep01, Me.CtxMnuListVGlosyDelete, Me.ToolStripSeparator2, Me.CtxMnuListVGlosyGlosZa, Me.CtxMnuListVGlosyGlosPrzeciw, Me.CtxMnuListVGlosyGlosBrak, Me.ToolStripSeparator3, Me.CtxMnuListVGlosyEmailGl})
        Me.CtxMnuListVGlosy.Name = "CtxMnuListVGlosy"
        Me.CtxMnuListVGlosy.Size = New System.Drawing.Size(354, 204)
        '
        'CtxMnuListVGlosyNew
        '
        Me.CtxMnuListVGlosyNew.Image = My.Resources.Resources._New
        Me.CtxMnuListVGlosyNew.Name = "CtxMnuListVGlosyNew"
        Me.CtxMnuListVGlosyNew.Size = New System.Drawing.Size(353, 26)
        Me.CtxMnuListVGlosyNew.Tag = "GLOSYNEW"
        Me.CtxMnuListVGlosyNew.Text = "Dodaj"
        '
        'CtxMnuListVGlosyOpen
        '
        Me.CtxMnuListVGlosyOpen.Image = My.Resources.Resources.Open
        Me.CtxMnuListVGlosyOpen.Name = "CtxMnuListVGlosyOpen"
        Me.CtxMnuListVGlosyOpen.Size = New System.Drawing.Size(353, 26)
        Me.CtxMnuListVGlosyOpen.Tag = "GLOSYOPEN"
        Me.CtxMnuListVGlosyOpen.Text = "Edycja"
        '
        'CtxMnuListVGlosySep01
        '
        Me.CtxMnuListVGlosySep01.Name = "CtxMnuListVGlosySep01"
        Me.CtxMnuListVGlosySep01.Size = New System.Drawing.Size(350, 6)
        '
        'CtxMnuListVGlosyDelete
        '
        Me.CtxMnuListVGlosyDelete.Name = "CtxMnuListVGlosyDelete"
        Me.CtxMnuListVGlosyDelete.Size = New System.Drawing.Size(353, 26)
        Me.CtxMnuListVGlosyDelete.Tag = "GLOSYDELETE"
        Me.CtxMnuListVGlosyDelete.Text = "Usuń"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(350, 6)
        '
        'CtxMnuListVGlosyGlosZa
        '
        Me.CtxMnuListVGlosyGlosZa.Name = "CtxMnuListVGlosyGlosZa"
        Me.CtxMnuListVGlosyGlosZa.Size = New System.Drawing.Size(353, 26)
        Me.CtxMnuListVGlosyGlosZa.Tag = "GLOSYGLOSZA"
        Me.CtxMnuListVGlosyGlosZa.Text = "Głos ""Za"""
        '
        'CtxMnuListVGlosyGlosPrzeciw
        '
        Me.CtxMnuListVGlosyGlosPrzeciw.Name = "CtxMnuListVGlosyGlosPrzeciw"
        Me.CtxMnuListVGlosyGlosPrzeciw.Size = New System.Drawing.Size(353, 26)
        Me.CtxMnuListVGlosyGlosPrzeciw.Tag = "GLOSYGLOSPRZECIW"
        Me.CtxMnuListVGlosyGlosPrzeciw.Text = "Głos ""Przeciw"""
        '
        'CtxMnuListVGlosyGlosBrak
        '
        Me.CtxMnuListVGlosyGlosBrak.Name = "CtxMnuListVGlosyGlosBrak"
        Me.CtxMnuListVGlosyGlosBrak.Size = New System.Drawing.Size(353, 26)
        Me.CtxMnuListVGlosyGlosBrak.Tag = "GLOSYGLOSBRAK"
        Me.CtxMnuListVGlosyGlosBrak.Text = "Brak głosu"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(350, 6)
        '
        'CtxMnuListVGlosyEmailGl
        '
        Me.CtxMnuListVGlosyEmailGl.Name = "CtxMnuListVGlosyEmailGl"
        Me.CtxMnuListVGlosyEmailGl.Size = New System.Drawing.Size(353, 26)
        Me.CtxMnuListVGlosyEmailGl.Tag = "PRZESYLKA_EMAIL_GLOSY_EMAIL"
        Me.CtxMnuListVGlosyEmailGl.Text = "Utwórz e-mail z możliwością głosowania"
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "Face16.ico")
        '
        'TSGlosy
        '
        Me.TSGlosy.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.TSGlosy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGlosyNew, Me.TSGlosyOpen, Me.TSGlosyDelete, Me.ToolStripSeparator1, Me.TsGlosyPrint})
        Me.TSGlosy.Location = New System.Drawing.Point(0, 0)
        Me.TSGlosy.Name = "TSGlosy"
        Me.TSGlosy.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.TSGlosy.Size = New System.Drawing.Size(1003, 27)
        Me.TSGlosy.TabIndex = 0
        '
        'TSGlosyNew
        '
        Me.TSGlosyNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSGlosyNew.Image = My.Resources.Resources._New
        Me.TSGlosyNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGlosyNew.Name = "TSGlosyNew"
        Me.TSGlosyNew.Size = New System.Drawing.Size(29, 24)
        Me.TSGlosyNew.Tag = "GLOSYNEW"
        Me.TSGlosyNew.ToolTipText = "Dodaj osoby z zasobów"
        '
        'TSGlosyOpen
        '
        Me.TSGlosyOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSGlosyOpen.Image = My.Resources.Resources.OpenBt
        Me.TSGlosyOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGlosyOpen.Name = "TSGlosyOpen"
        Me.TSGlosyOpen.Size = New System.Drawing.Size(29, 24)
        Me.TSGlosyOpen.Tag = "GLOSYOPEN"
        Me.TSGlosyOpen.ToolTipText = "Edycja"
        '
        'TSGlosyDelete
        '
        Me.TSGlosyDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSGlosyDelete.Image = My.Resources.Resources.Delete
        Me.TSGlosyDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGlosyDelete.Name = "TSGlosyDelete"
        Me.TSGlosyDelete.Size = New System.Drawing.Size(29, 24)
        Me.TSGlosyDelete.Tag = "GLOSYDELETE"
        Me.TSGlosyDelete.ToolTipText = "Usuń"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'TsGlosyPrint
        '
        Me.TsGlosyPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsGlosyPrint.Image = My.Resources.Resources.Print
        Me.TsGlosyPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsGlosyPrint.Name = "TsGlosyPrint"
        Me.TsGlosyPrint.Size = New System.Drawing.Size(29, 24)
        Me.TsGlosyPrint.Tag = "GLOSYPRINTKARTA"
        '
        'PnlGlosyBottom
        '
        Me.PnlGlosyBottom.Controls.Add(Me.GBoxBottom)
        Me.PnlGlosyBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlGlosyBottom.Location = New System.Drawing.Point(0, 554)
        Me.PnlGlosyBottom.Name = "PnlGlosyBottom"
        Me.PnlGlosyBottom.Size = New System.Drawing.Size(1003, 50)
        Me.PnlGlosyBottom.TabIndex = 2
        '
        'GBoxBottom
        '
        Me.GBoxBottom.Controls.Add(Me.BtDataPodjecia)
        Me.GBoxBottom.Controls.Add(Me.Label12)
        Me.GBoxBottom.Controls.Add(Me.TxtGlosyWiekszosc)
        Me.GBoxBottom.Controls.Add(Me.Label11)
        Me.GBoxBottom.Controls.Add(Me.Label10)
        Me.GBoxBottom.Controls.Add(Me.Label9)
        Me.GBoxBottom.Controls.Add(Me.TxtGlosyAll)
        Me.GBoxBottom.Controls.Add(Me.TxtGlosyPrzeciw)
        Me.GBoxBottom.Controls.Add(Me.TxtGlosyZa)
        Me.GBoxBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxBottom.Location = New System.Drawing.Point(0, 0)
        Me.GBoxBottom.Name = "GBoxBottom"
        Me.GBoxBottom.Size = New System.Drawing.Size(1003, 50)
        Me.GBoxBottom.TabIndex = 0
        Me.GBoxBottom.TabStop = False
        '
        'BtDataPodjecia
        '
        Me.BtDataPodjecia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtDataPodjecia.Location = New System.Drawing.Point(863, 18)
        Me.BtDataPodjecia.Name = "BtDataPodjecia"
        Me.BtDataPodjecia.Size = New System.Drawing.Size(134, 24)
        Me.BtDataPodjecia.TabIndex = 25
        Me.BtDataPodjecia.Tag = "DATAPODJECIA"
        Me.BtDataPodjecia.Text = "Wylicz datę 50%+"
        Me.BtDataPodjecia.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(203, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(131, 15)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Wymagana większość:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtGlosyWiekszosc
        '
        Me.TxtGlosyWiekszosc.BackColor = System.Drawing.SystemColors.Window
        Me.TxtGlosyWiekszosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtGlosyWiekszosc.Location = New System.Drawing.Point(340, 18)
        Me.TxtGlosyWiekszosc.Name = "TxtGlosyWiekszosc"
        Me.TxtGlosyWiekszosc.Size = New System.Drawing.Size(101, 24)
        Me.TxtGlosyWiekszosc.TabIndex = 23
        Me.TxtGlosyWiekszosc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 15)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Suma udziałów:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(570, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 15)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Przeciw:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(457, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 15)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Za:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtGlosyAll
        '
        Me.TxtGlosyAll.BackColor = System.Drawing.SystemColors.Window
        Me.TxtGlosyAll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtGlosyAll.Location = New System.Drawing.Point(111, 18)
        Me.TxtGlosyAll.Name = "TxtGlosyAll"
        Me.TxtGlosyAll.Size = New System.Drawing.Size(74, 24)
        Me.TxtGlosyAll.TabIndex = 18
        Me.TxtGlosyAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtGlosyPrzeciw
        '
        Me.TxtGlosyPrzeciw.BackColor = System.Drawing.SystemColors.Window
        Me.TxtGlosyPrzeciw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtGlosyPrzeciw.Location = New System.Drawing.Point(629, 18)
        Me.TxtGlosyPrzeciw.Name = "TxtGlosyPrzeciw"
        Me.TxtGlosyPrzeciw.Size = New System.Drawing.Size(70, 24)
        Me.TxtGlosyPrzeciw.TabIndex = 17
        Me.TxtGlosyPrzeciw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtGlosyZa
        '
        Me.TxtGlosyZa.BackColor = System.Drawing.SystemColors.Window
        Me.TxtGlosyZa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtGlosyZa.Location = New System.Drawing.Point(487, 18)
        Me.TxtGlosyZa.Name = "TxtGlosyZa"
        Me.TxtGlosyZa.Size = New System.Drawing.Size(68, 24)
        Me.TxtGlosyZa.TabIndex = 16
        Me.TxtGlosyZa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabWyniki
        '
        Me.TabWyniki.Controls.Add(Me.ListVWyniki)
        Me.TabWyniki.Location = New System.Drawing.Point(4, 25)
        Me.TabWyniki.Name = "TabWyniki"
        Me.TabWyniki.Size = New System.Drawing.Size(1009, 610)
        Me.TabWyniki.TabIndex = 2
        Me.TabWyniki.Text = "Wyniki"
        Me.TabWyniki.UseVisualStyleBackColor = True
        '
        'ListVWyniki
        '
        Me.ListVWyniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHWynikiLp, Me.CHWynikiGlosujacy, Me.CHWynikiAdres, Me.CHWynikiData, Me.CHWynikiUdzialGlos, Me.CHWynikiNarastProc})
        Me.ListVWyniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVWyniki.FullRowSelect = True
        Me.ListVWyniki.HideSelection = False
        Me.ListVWyniki.Location = New System.Drawing.Point(0, 0)
        Me.ListVWyniki.MultiSelect = False
        Me.ListVWyniki.Name = "ListVWyniki"
        Me.ListVWyniki.Size = New System.Drawing.Size(1009, 610)
        Me.ListVWyniki.SmallImageList = Me.ImgListV
        Me.ListVWyniki.TabIndex = 1
        Me.ListVWyniki.UseCompatibleStateImageBehavior = False
        Me.ListVWyniki.View = System.Windows.Forms.View.Details
        '
        'CHWynikiLp
        '
        Me.CHWynikiLp.Text = "Lp"
        Me.CHWynikiLp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CHWynikiGlosujacy
        '
        Me.CHWynikiGlosujacy.Text = "Głosujący"
        Me.CHWynikiGlosujacy.Width = 220
        '
        'CHWynikiAdres
        '
        Me.CHWynikiAdres.Text = "Adres"
        Me.CHWynikiAdres.Width = 300
        '
        'CHWynikiData
        '
        Me.CHWynikiData.Text = "Data"
        Me.CHWynikiData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHWynikiData.Width = 80
        '
        'CHWynikiUdzialGlos
        '
        Me.CHWynikiUdzialGlos.Text = "Udział / głos"
        Me.CHWynikiUdzialGlos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHWynikiUdzialGlos.Width = 100
        '
        'CHWynikiNarastProc
        '
        Me.CHWynikiNarastProc.Text = "Narast. [%]"
        Me.CHWynikiNarastProc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWynikiNarastProc.Width = 120
        '
        'ToolTipWyliczDate
        '
        Me.ToolTipWyliczDate.ToolTipTitle = "Ustal na podstawie oddanych głosów"
        '
        'ChkElvonix
        '
        Me.ChkElvonix.AutoSize = True
        Me.ChkElvonix.Enabled = False
        Me.ChkElvonix.Location = New System.Drawing.Point(844, 110)
        Me.ChkElvonix.Name = "ChkElvonix"
        Me.ChkElvonix.Size = New System.Drawing.Size(131, 19)
        Me.ChkElvonix.TabIndex = 20
        Me.ChkElvonix.Text = "Głosowanie w ELVONIX"
        Me.ChkElvonix.UseVisualStyleBackColor = True
        '
        'frmGlosowanie
        '
        Me.ClientSize = New System.Drawing.Size(1017, 676)
        Me.Name = "frmGlosowanie"
        Me.Text = "Głosowanie"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.Tab.ResumeLayout(False)
        Me.TabOgolne.ResumeLayout(False)
        Me.TabOgolne.PerformLayout()
        Me.TabGlosy.ResumeLayout(False)
        Me.PnlGlosy.ResumeLayout(False)
        Me.PnlGlosyFill.ResumeLayout(False)
        Me.PnlGlosyFill.PerformLayout()
        Me.CtxMnuListVGlosy.ResumeLayout(False)
        Me.TSGlosy.ResumeLayout(False)
        Me.TSGlosy.PerformLayout()
        Me.PnlGlosyBottom.ResumeLayout(False)
        Me.GBoxBottom.ResumeLayout(False)
        Me.GBoxBottom.PerformLayout()
        Me.TabWyniki.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabOgolne As System.Windows.Forms.TabPage
    Friend WithEvents TabGlosy As System.Windows.Forms.TabPage
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtDataOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DtDataDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents CboSposob As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CboRodzaj As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents TxtZalacznik As System.Windows.Forms.Label
    Friend WithEvents BtZalacznik As System.Windows.Forms.Button
    Friend WithEvents PnlGlosy As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BtZalacznikAddDel As System.Windows.Forms.Button
    Friend WithEvents ListVGlosy As System.Windows.Forms.ListView
    Friend WithEvents CHGlosyGlosujacy As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHGlosyUdzial As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHGlosyGlosZa As System.Windows.Forms.ColumnHeader
    Friend WithEvents TSGlosy As System.Windows.Forms.ToolStrip
    Friend WithEvents TSGlosyNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSGlosyOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSGlosyDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImgLstBt As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuListVGlosy As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuListVGlosyNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVGlosyOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVGlosySep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuListVGlosyDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVGlosyGlosZa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVGlosyGlosPrzeciw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVGlosyGlosBrak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents CHGlosyAdres As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHGlosyGlosPrzeciw As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlGlosyBottom As System.Windows.Forms.Panel
    Friend WithEvents GBoxBottom As System.Windows.Forms.GroupBox
    Friend WithEvents PnlGlosyFill As System.Windows.Forms.Panel
    Friend WithEvents TxtGlosyAll As System.Windows.Forms.Label
    Friend WithEvents TxtGlosyPrzeciw As System.Windows.Forms.Label
    Friend WithEvents TxtGlosyZa As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtGlosyWiekszosc As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsGlosyPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuListVGlosyEmailGl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTipWyliczDate As ToolTip
    Friend WithEvents CHGlosyData As ColumnHeader
    Friend WithEvents BtDataPodjecia As Button
    Friend WithEvents TabWyniki As TabPage
    Friend WithEvents CHGlosyElvonix As ColumnHeader
    Friend WithEvents ListVWyniki As ListView
    Friend WithEvents CHWynikiGlosujacy As ColumnHeader
    Friend WithEvents CHWynikiAdres As ColumnHeader
    Friend WithEvents CHWynikiUdzialGlos As ColumnHeader
    Friend WithEvents CHWynikiData As ColumnHeader
    Friend WithEvents CHWynikiNarastProc As ColumnHeader
    Friend WithEvents CHWynikiLp As ColumnHeader
    Friend WithEvents ChkElvonix As CheckBox
End Class
