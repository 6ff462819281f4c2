Partial Public NotInheritable Class frmRaportKs
    Inherits frmBaseDbItem

#Region " Windows Form Designer generated code "

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents ImgTBar As System.Windows.Forms.ImageList
	Friend WithEvents ImgListV As System.Windows.Forms.ImageList
	Friend WithEvents PnlTop As System.Windows.Forms.Panel
	Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
	Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
	Friend WithEvents TBar As System.Windows.Forms.ToolBar
	Friend WithEvents TBarBtSep01 As System.Windows.Forms.ToolBarButton
	Friend WithEvents TBarBtDelete As System.Windows.Forms.ToolBarButton
	Friend WithEvents TBarBtSep02 As System.Windows.Forms.ToolBarButton
	Friend WithEvents TBarBtMoveUp As System.Windows.Forms.ToolBarButton
	Friend WithEvents TBarBtMoveDown As System.Windows.Forms.ToolBarButton
	Friend WithEvents TBarBtSep03 As System.Windows.Forms.ToolBarButton
	Friend WithEvents TBarBtOpen As System.Windows.Forms.ToolBarButton
	Friend WithEvents TBarBtSep04 As System.Windows.Forms.ToolBarButton
	Friend WithEvents TBarBtNewPozycja As System.Windows.Forms.ToolBarButton
	Friend WithEvents TBarBtNewSubPozycja As System.Windows.Forms.ToolBarButton
	Friend WithEvents PnlFill As System.Windows.Forms.Panel
	Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
	Friend WithEvents ListV As System.Windows.Forms.ListView
	Friend WithEvents CHNr As System.Windows.Forms.ColumnHeader
	Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
	Friend WithEvents CHFormula As System.Windows.Forms.ColumnHeader
	Friend WithEvents TBarBtNewSubKonta As System.Windows.Forms.ToolBarButton
	Friend WithEvents TBarBtNewAddRaport As System.Windows.Forms.ToolBarButton
	Friend WithEvents CtxMnuLstV As PVContextMenu
    Friend CtxMnuNewPozycja As PVContextMenu.CMenuItem
    Friend CtxMnuNewPozycjaRozwiniecia As PVContextMenu.CMenuItem
    Friend CtxMnuNewSubKonta As PVContextMenu.CMenuItem
    Friend CtxMnuNewAddPozycje As PVContextMenu.CMenuItem
    Friend CtxMnuDelete As PVContextMenu.CMenuItem
    Friend CtxMnuMoveUp As PVContextMenu.CMenuItem
    Friend CtxMnuMoveDown As PVContextMenu.CMenuItem
    Friend CtxMnuOpen As PVContextMenu.CMenuItem
    Friend CtxMnuOblicz As PVContextMenu.CMenuItem
    Friend CtxMnuPrint As PVContextMenu.CMenuItem
    Friend CtxMnuSep01 As PVContextMenu.CMenuItem
    Friend CtxMnuSep02 As PVContextMenu.CMenuItem
    Friend CtxMnuSep03 As PVContextMenu.CMenuItem
    Friend CtxMnuSep04 As PVContextMenu.CMenuItem
    Friend WithEvents TBarBtPropery As System.Windows.Forms.ToolBarButton
	Friend WithEvents TBarBtTools As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtAddZalacznik As System.Windows.Forms.ToolBarButton
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabRaportKs As System.Windows.Forms.TabPage
    Friend WithEvents PnlGBoxFill As System.Windows.Forms.Panel
    Friend WithEvents PnlGBoxTop As System.Windows.Forms.Panel
    Friend WithEvents CtxMnuListVZalaczniki As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuZalacznikiNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuZalacznikiOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuZalacznikiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabZalaczniki As System.Windows.Forms.TabPage
    Friend WithEvents PnlZalacznikiFill As System.Windows.Forms.Panel
    Friend WithEvents PnlZalacznikiTBar As System.Windows.Forms.Panel
    Friend WithEvents TBarZalaczniki As System.Windows.Forms.ToolBar
    Friend WithEvents TBarZalacznikiNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarZalacznikiOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarZalacznikiSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarZalacznikiDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents ListVZalaczniki As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBarBtZalacznikiNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtZalacznikiOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtZalacznikiSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtZalacznikiDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarZalacznikiSep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarZalacznikiMoveUp As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarZalacznikiMoveDown As System.Windows.Forms.ToolBarButton
    Friend WithEvents PnlTabs As System.Windows.Forms.Panel
    Friend WithEvents TSMain As System.Windows.Forms.ToolStrip
    Friend WithEvents TsMainBtRun As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsMainBtPrint As System.Windows.Forms.ToolStripButton
  Friend WithEvents TBarBtAddZapisy As System.Windows.Forms.ToolBarButton
  Friend WithEvents GHKwota As System.Windows.Forms.ColumnHeader

#End Region

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRaportKs))
    Me.ImgTBar = New System.Windows.Forms.ImageList(components)
    Me.ImgListV = New System.Windows.Forms.ImageList(components)
    Me.PnlTop = New System.Windows.Forms.Panel
    Me.GBoxTop = New System.Windows.Forms.GroupBox
    Me.TxtNazwa = New System.Windows.Forms.TextBox
    Me.TBar = New System.Windows.Forms.ToolBar
    Me.TBarBtNewPozycja = New System.Windows.Forms.ToolBarButton
    Me.TBarBtNewSubPozycja = New System.Windows.Forms.ToolBarButton
    Me.TBarBtNewSubKonta = New System.Windows.Forms.ToolBarButton
    Me.TBarBtAddZapisy = New System.Windows.Forms.ToolBarButton
    Me.TBarBtNewAddRaport = New System.Windows.Forms.ToolBarButton
    Me.TBarBtSep01 = New System.Windows.Forms.ToolBarButton
    Me.TBarBtOpen = New System.Windows.Forms.ToolBarButton
    Me.TBarBtSep02 = New System.Windows.Forms.ToolBarButton
    Me.TBarBtDelete = New System.Windows.Forms.ToolBarButton
    Me.TBarBtSep03 = New System.Windows.Forms.ToolBarButton
    Me.TBarBtMoveUp = New System.Windows.Forms.ToolBarButton
    Me.TBarBtMoveDown = New System.Windows.Forms.ToolBarButton
    Me.TBarBtSep04 = New System.Windows.Forms.ToolBarButton
    Me.TBarBtPropery = New System.Windows.Forms.ToolBarButton
    Me.TBarBtTools = New System.Windows.Forms.ToolBarButton
    Me.PnlFill = New System.Windows.Forms.Panel
    Me.GBox01 = New System.Windows.Forms.GroupBox
    Me.PnlTabs = New System.Windows.Forms.Panel
    Me.Tab = New System.Windows.Forms.TabControl
    Me.TabRaportKs = New System.Windows.Forms.TabPage
    Me.PnlGBoxFill = New System.Windows.Forms.Panel
    Me.ListV = New System.Windows.Forms.ListView
    Me.CHNr = New System.Windows.Forms.ColumnHeader
    Me.CHNazwa = New System.Windows.Forms.ColumnHeader
    Me.CHFormula = New System.Windows.Forms.ColumnHeader
    Me.GHKwota = New System.Windows.Forms.ColumnHeader
    Me.PnlGBoxTop = New System.Windows.Forms.Panel
    Me.TabZalaczniki = New System.Windows.Forms.TabPage
    Me.PnlZalacznikiFill = New System.Windows.Forms.Panel
    Me.ListVZalaczniki = New System.Windows.Forms.ListView
    Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
    Me.CtxMnuListVZalaczniki = New System.Windows.Forms.ContextMenuStrip(components)
    Me.CtxMnuZalacznikiNew = New System.Windows.Forms.ToolStripMenuItem
    Me.CtxMnuZalacznikiOpen = New System.Windows.Forms.ToolStripMenuItem
    Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
    Me.CtxMnuZalacznikiDelete = New System.Windows.Forms.ToolStripMenuItem
    Me.PnlZalacznikiTBar = New System.Windows.Forms.Panel
    Me.TBarZalaczniki = New System.Windows.Forms.ToolBar
    Me.TBarBtZalacznikiNew = New System.Windows.Forms.ToolBarButton
    Me.TBarBtZalacznikiOpen = New System.Windows.Forms.ToolBarButton
    Me.TBarBtZalacznikiSep01 = New System.Windows.Forms.ToolBarButton
    Me.TBarBtZalacznikiDelete = New System.Windows.Forms.ToolBarButton
    Me.TBarZalacznikiSep02 = New System.Windows.Forms.ToolBarButton
    Me.TBarZalacznikiMoveUp = New System.Windows.Forms.ToolBarButton
    Me.TBarZalacznikiMoveDown = New System.Windows.Forms.ToolBarButton
    Me.TSMain = New System.Windows.Forms.ToolStrip
    Me.TsMainBtRun = New System.Windows.Forms.ToolStripButton
    Me.TsMainBtPrint = New System.Windows.Forms.ToolStripButton
    Me.CtxMnuLstV = New torlerel.PVContextMenu
    Me.CtxMnuNewPozycja = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNewPozycjaRozwiniecia = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNewSubKonta = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuNewAddPozycje = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuSep01 = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuOpen = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuSep02 = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuDelete = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuSep03 = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuMoveUp = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuMoveDown = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuSep04 = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuOblicz = New torlerel.PVContextMenu.CMenuItem
    Me.CtxMnuPrint = New torlerel.PVContextMenu.CMenuItem
    Me.PanelFill.SuspendLayout()
    Me.PnlTop.SuspendLayout()
    Me.GBoxTop.SuspendLayout()
    Me.PnlFill.SuspendLayout()
    Me.GBox01.SuspendLayout()
    Me.PnlTabs.SuspendLayout()
    Me.Tab.SuspendLayout()
    Me.TabRaportKs.SuspendLayout()
    Me.PnlGBoxFill.SuspendLayout()
    Me.PnlGBoxTop.SuspendLayout()
    Me.TabZalaczniki.SuspendLayout()
    Me.PnlZalacznikiFill.SuspendLayout()
    Me.CtxMnuListVZalaczniki.SuspendLayout()
    Me.PnlZalacznikiTBar.SuspendLayout()
    Me.TSMain.SuspendLayout()
    Me.SuspendLayout()
    '
    'PanelFill
    '
    Me.PanelFill.Controls.Add(Me.PnlFill)
    Me.PanelFill.Controls.Add(Me.PnlTop)
    Me.PanelFill.Size = New System.Drawing.Size(818, 650)
    '
    'ImgTBar
    '
    Me.ImgTBar.ImageStream = CType(resources.GetObject("ImgTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImgTBar.TransparentColor = System.Drawing.Color.Transparent
    Me.ImgTBar.Images.SetKeyName(0, "")
    Me.ImgTBar.Images.SetKeyName(1, "")
    Me.ImgTBar.Images.SetKeyName(2, "")
    Me.ImgTBar.Images.SetKeyName(3, "")
    Me.ImgTBar.Images.SetKeyName(4, "")
    Me.ImgTBar.Images.SetKeyName(5, "")
    Me.ImgTBar.Images.SetKeyName(6, "")
    Me.ImgTBar.Images.SetKeyName(7, "")
    Me.ImgTBar.Images.SetKeyName(8, "")
    Me.ImgTBar.Images.SetKeyName(9, "NewView16.ico")
    Me.ImgTBar.Images.SetKeyName(10, "Reverse16.ico")
    Me.ImgTBar.Images.SetKeyName(11, "Prop16.ico")
    Me.ImgTBar.Images.SetKeyName(12, "Tools16.ico")
    Me.ImgTBar.Images.SetKeyName(13, "NewZapis16.ico")
    Me.ImgTBar.Images.SetKeyName(14, "CLIP08.ICO")
    '
    'ImgListV
    '
    Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
    Me.ImgListV.Images.SetKeyName(0, "")
    Me.ImgListV.Images.SetKeyName(1, "")
    Me.ImgListV.Images.SetKeyName(2, "")
    '
    'PnlTop
    '
    Me.PnlTop.Controls.Add(Me.GBoxTop)
    Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
    Me.PnlTop.Location = New System.Drawing.Point(0, 0)
    Me.PnlTop.Name = "PnlTop"
    Me.PnlTop.Size = New System.Drawing.Size(818, 58)
    Me.PnlTop.TabIndex = 1
    '
    'GBoxTop
    '
    Me.GBoxTop.Controls.Add(Me.TxtNazwa)
    Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
    Me.GBoxTop.Name = "GBoxTop"
    Me.GBoxTop.Size = New System.Drawing.Size(818, 58)
    Me.GBoxTop.TabIndex = 1
    Me.GBoxTop.TabStop = False
    Me.GBoxTop.Text = "Nazwa raportu"
    '
    'TxtNazwa
    '
    Me.TxtNazwa.Location = New System.Drawing.Point(14, 23)
    Me.TxtNazwa.MaxLength = 200
    Me.TxtNazwa.Name = "TxtNazwa"
    Me.TxtNazwa.Size = New System.Drawing.Size(786, 22)
    Me.TxtNazwa.TabIndex = 0
    Me.TxtNazwa.Tag = "DEFAULT"
    '
    'TBar
    '
    Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
    Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarBtNewPozycja, Me.TBarBtNewSubPozycja, Me.TBarBtNewSubKonta, Me.TBarBtAddZapisy, Me.TBarBtNewAddRaport, Me.TBarBtSep01, Me.TBarBtOpen, Me.TBarBtSep02, Me.TBarBtDelete, Me.TBarBtSep03, Me.TBarBtMoveUp, Me.TBarBtMoveDown, Me.TBarBtSep04, Me.TBarBtPropery, Me.TBarBtTools})
    Me.TBar.DropDownArrows = True
    Me.TBar.ImageList = Me.ImgTBar
    Me.TBar.Location = New System.Drawing.Point(0, 0)
    Me.TBar.Name = "TBar"
    Me.TBar.ShowToolTips = True
    Me.TBar.Size = New System.Drawing.Size(798, 28)
    Me.TBar.TabIndex = 5
    '
    'TBarBtNewPozycja
    '
    Me.TBarBtNewPozycja.ImageIndex = 0
    Me.TBarBtNewPozycja.Name = "TBarBtNewPozycja"
    Me.TBarBtNewPozycja.Tag = "NEWPOZYCJA"
    Me.TBarBtNewPozycja.ToolTipText = "Dodaj pozycję"
    '
    'TBarBtNewSubPozycja
    '
    Me.TBarBtNewSubPozycja.ImageIndex = 1
    Me.TBarBtNewSubPozycja.Name = "TBarBtNewSubPozycja"
    Me.TBarBtNewSubPozycja.Tag = "NEWSUBPOZYCJA"
    Me.TBarBtNewSubPozycja.ToolTipText = "Dodaj pozycję rozwinięcia"
    '
    'TBarBtNewSubKonta
    '
    Me.TBarBtNewSubKonta.ImageIndex = 9
    Me.TBarBtNewSubKonta.Name = "TBarBtNewSubKonta"
    Me.TBarBtNewSubKonta.Tag = "NEWSUBKONTA"
    Me.TBarBtNewSubKonta.ToolTipText = "Dodaj pozycje rozwinięcia zgodne z analityką konta"
    '
    'TBarBtAddZapisy
    '
    Me.TBarBtAddZapisy.ImageIndex = 14
    Me.TBarBtAddZapisy.Name = "TBarBtAddZapisy"
    Me.TBarBtAddZapisy.Tag = "NEWZALACZNIKAUTO"
    Me.TBarBtAddZapisy.ToolTipText = "Dodaj załącznik dla zaznaczonej pozycji"
    '
    'TBarBtNewAddRaport
    '
    Me.TBarBtNewAddRaport.ImageIndex = 10
    Me.TBarBtNewAddRaport.Name = "TBarBtNewAddRaport"
    Me.TBarBtNewAddRaport.Tag = "ADDRAPORT"
    Me.TBarBtNewAddRaport.ToolTipText = "Dodaj pozycje z innego raportu"
    '
    'TBarBtSep01
    '
    Me.TBarBtSep01.Name = "TBarBtSep01"
    Me.TBarBtSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
    '
    'TBarBtOpen
    '
    Me.TBarBtOpen.ImageIndex = 3
    Me.TBarBtOpen.Name = "TBarBtOpen"
    Me.TBarBtOpen.Tag = "OPEN"
    Me.TBarBtOpen.ToolTipText = "Definicja kwot"
    '
    'TBarBtSep02
    '
    Me.TBarBtSep02.Name = "TBarBtSep02"
    Me.TBarBtSep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
    '
    'TBarBtDelete
    '
    Me.TBarBtDelete.ImageIndex = 2
    Me.TBarBtDelete.Name = "TBarBtDelete"
    Me.TBarBtDelete.Tag = "DELETE"
    Me.TBarBtDelete.ToolTipText = "Usuń zaznaczony element"
    '
    'TBarBtSep03
    '
    Me.TBarBtSep03.Name = "TBarBtSep03"
    Me.TBarBtSep03.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
    Me.TBarBtSep03.Tag = ""
    '
    'TBarBtMoveUp
    '
    Me.TBarBtMoveUp.ImageIndex = 5
    Me.TBarBtMoveUp.Name = "TBarBtMoveUp"
    Me.TBarBtMoveUp.Tag = "MOVEUP"
    Me.TBarBtMoveUp.ToolTipText = "Przesuń do góry"
    '
    'TBarBtMoveDown
    '
    Me.TBarBtMoveDown.ImageIndex = 6
    Me.TBarBtMoveDown.Name = "TBarBtMoveDown"
    Me.TBarBtMoveDown.Tag = "MOVEDOWN"
    Me.TBarBtMoveDown.ToolTipText = "Przesuń do dołu"
    '
    'TBarBtSep04
    '
    Me.TBarBtSep04.Name = "TBarBtSep04"
    Me.TBarBtSep04.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
    '
    'TBarBtPropery
    '
    Me.TBarBtPropery.ImageIndex = 11
    Me.TBarBtPropery.Name = "TBarBtPropery"
    Me.TBarBtPropery.Tag = "PROPERTY"
    Me.TBarBtPropery.ToolTipText = "Dodatkowe parametry"
    '
    'TBarBtTools
    '
    Me.TBarBtTools.ImageIndex = 12
    Me.TBarBtTools.Name = "TBarBtTools"
    Me.TBarBtTools.Tag = "TOOLS"
    Me.TBarBtTools.ToolTipText = "Narzędzia"
    '
    'PnlFill
    '
    Me.PnlFill.Controls.Add(Me.GBox01)
    Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PnlFill.Location = New System.Drawing.Point(0, 58)
    Me.PnlFill.Name = "PnlFill"
    Me.PnlFill.Size = New System.Drawing.Size(818, 592)
    Me.PnlFill.TabIndex = 2
    '
    'GBox01
    '
    Me.GBox01.Controls.Add(Me.PnlTabs)
    Me.GBox01.Controls.Add(Me.TSMain)
    Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBox01.Location = New System.Drawing.Point(0, 0)
    Me.GBox01.Name = "GBox01"
    Me.GBox01.Size = New System.Drawing.Size(818, 592)
    Me.GBox01.TabIndex = 0
    Me.GBox01.TabStop = False
    '
    'PnlTabs
    '
    Me.PnlTabs.Controls.Add(Me.Tab)
    Me.PnlTabs.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PnlTabs.Location = New System.Drawing.Point(3, 43)
    Me.PnlTabs.Name = "PnlTabs"
    Me.PnlTabs.Size = New System.Drawing.Size(812, 546)
    Me.PnlTabs.TabIndex = 9
    '
    'Tab
    '
    Me.Tab.Controls.Add(Me.TabRaportKs)
    Me.Tab.Controls.Add(Me.TabZalaczniki)
    Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Tab.Location = New System.Drawing.Point(0, 0)
    Me.Tab.Name = "Tab"
    Me.Tab.SelectedIndex = 0
    Me.Tab.Size = New System.Drawing.Size(812, 546)
    Me.Tab.TabIndex = 7
    '
    'TabRaportKs
    '
    Me.TabRaportKs.Controls.Add(Me.PnlGBoxFill)
    Me.TabRaportKs.Controls.Add(Me.PnlGBoxTop)
    Me.TabRaportKs.Location = New System.Drawing.Point(4, 25)
    Me.TabRaportKs.Name = "TabRaportKs"
    Me.TabRaportKs.Padding = New System.Windows.Forms.Padding(3)
    Me.TabRaportKs.Size = New System.Drawing.Size(804, 517)
    Me.TabRaportKs.TabIndex = 0
    Me.TabRaportKs.Text = "Pozycje"
    Me.TabRaportKs.UseVisualStyleBackColor = True
    '
    'PnlGBoxFill
    '
    Me.PnlGBoxFill.Controls.Add(Me.ListV)
    Me.PnlGBoxFill.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PnlGBoxFill.Location = New System.Drawing.Point(3, 34)
    Me.PnlGBoxFill.Name = "PnlGBoxFill"
    Me.PnlGBoxFill.Size = New System.Drawing.Size(798, 480)
    Me.PnlGBoxFill.TabIndex = 1
    '
    'ListV
    '
    Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNr, Me.CHNazwa, Me.CHFormula, Me.GHKwota})
    Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ListV.FullRowSelect = True
    Me.ListV.HideSelection = False
    Me.ListV.Location = New System.Drawing.Point(0, 0)
    Me.ListV.Name = "ListV"
    Me.ListV.Size = New System.Drawing.Size(798, 480)
    Me.ListV.SmallImageList = Me.ImgListV
    Me.ListV.TabIndex = 6
    Me.ListV.UseCompatibleStateImageBehavior = False
    Me.ListV.View = System.Windows.Forms.View.Details
    '
    'CHNr
    '
    Me.CHNr.Text = "Nr"
    Me.CHNr.Width = 90
    '
    'CHNazwa
    '
    Me.CHNazwa.Text = "Nazwa"
    Me.CHNazwa.Width = 420
    '
    'CHFormula
    '
    Me.CHFormula.Text = ""
    Me.CHFormula.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.CHFormula.Width = 20
    '
    'GHKwota
    '
    Me.GHKwota.Text = "Kwota"
    Me.GHKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.GHKwota.Width = 100
    '
    'PnlGBoxTop
    '
    Me.PnlGBoxTop.Controls.Add(Me.TBar)
    Me.PnlGBoxTop.Dock = System.Windows.Forms.DockStyle.Top
    Me.PnlGBoxTop.Location = New System.Drawing.Point(3, 3)
    Me.PnlGBoxTop.Name = "PnlGBoxTop"
    Me.PnlGBoxTop.Size = New System.Drawing.Size(798, 31)
    Me.PnlGBoxTop.TabIndex = 0
    '
    'TabZalaczniki
    '
    Me.TabZalaczniki.Controls.Add(Me.PnlZalacznikiFill)
    Me.TabZalaczniki.Controls.Add(Me.PnlZalacznikiTBar)
    Me.TabZalaczniki.Location = New System.Drawing.Point(4, 25)
    Me.TabZalaczniki.Name = "TabZalaczniki"
    Me.TabZalaczniki.Size = New System.Drawing.Size(804, 517)
    Me.TabZalaczniki.TabIndex = 1
    Me.TabZalaczniki.Text = "Załączniki"
    Me.TabZalaczniki.UseVisualStyleBackColor = True
    '
    'PnlZalacznikiFill
    '
    Me.PnlZalacznikiFill.Controls.Add(Me.ListVZalaczniki)
    Me.PnlZalacznikiFill.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PnlZalacznikiFill.Location = New System.Drawing.Point(0, 29)
    Me.PnlZalacznikiFill.Name = "PnlZalacznikiFill"
    Me.PnlZalacznikiFill.Size = New System.Drawing.Size(804, 488)
    Me.PnlZalacznikiFill.TabIndex = 8
    '
    'ListVZalaczniki
    '
    Me.ListVZalaczniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
    Me.ListVZalaczniki.ContextMenuStrip = Me.CtxMnuListVZalaczniki
    Me.ListVZalaczniki.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ListVZalaczniki.FullRowSelect = True
    Me.ListVZalaczniki.HideSelection = False
    Me.ListVZalaczniki.Location = New System.Drawing.Point(0, 0)
    Me.ListVZalaczniki.Name = "ListVZalaczniki"
    Me.ListVZalaczniki.Size = New System.Drawing.Size(804, 488)
    Me.ListVZalaczniki.SmallImageList = Me.ImgListV
    Me.ListVZalaczniki.TabIndex = 7
    Me.ListVZalaczniki.UseCompatibleStateImageBehavior = False
    Me.ListVZalaczniki.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader2
    '
    Me.ColumnHeader2.Text = "Nazwa"
    Me.ColumnHeader2.Width = 600
    '
    'CtxMnuListVZalaczniki
    '
    Me.CtxMnuListVZalaczniki.ImageScalingSize = New System.Drawing.Size(20, 20)
    Me.CtxMnuListVZalaczniki.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuZalacznikiNew, Me.CtxMnuZalacznikiOpen, Me.ToolStripSeparator3, Me.CtxMnuZalacznikiDelete})
    Me.CtxMnuListVZalaczniki.Name = "CtxMnuStripZalaczniki"
    Me.CtxMnuListVZalaczniki.Size = New System.Drawing.Size(126, 88)
    '
    'CtxMnuZalacznikiNew
    '
    Me.CtxMnuZalacznikiNew.Image = My.Resources.Resources._New
    Me.CtxMnuZalacznikiNew.Name = "CtxMnuZalacznikiNew"
    Me.CtxMnuZalacznikiNew.Size = New System.Drawing.Size(125, 26)
    Me.CtxMnuZalacznikiNew.Tag = "NEWZALACZNIK"
    Me.CtxMnuZalacznikiNew.Text = "Dodaj"
    '
    'CtxMnuZalacznikiOpen
    '
    Me.CtxMnuZalacznikiOpen.Image = My.Resources.Resources.Open
    Me.CtxMnuZalacznikiOpen.Name = "CtxMnuZalacznikiOpen"
    Me.CtxMnuZalacznikiOpen.Size = New System.Drawing.Size(125, 26)
    Me.CtxMnuZalacznikiOpen.Tag = "OPENZALACZNIK"
    Me.CtxMnuZalacznikiOpen.Text = "Edycja"
    '
    'ToolStripSeparator3
    '
    Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
    Me.ToolStripSeparator3.Size = New System.Drawing.Size(122, 6)
    '
    'CtxMnuZalacznikiDelete
    '
    Me.CtxMnuZalacznikiDelete.Image = My.Resources.Resources.Delete
    Me.CtxMnuZalacznikiDelete.Name = "CtxMnuZalacznikiDelete"
    Me.CtxMnuZalacznikiDelete.Size = New System.Drawing.Size(125, 26)
    Me.CtxMnuZalacznikiDelete.Tag = "DELETEZALACZNIK"
    Me.CtxMnuZalacznikiDelete.Text = "Usuń"
    '
    'PnlZalacznikiTBar
    '
    Me.PnlZalacznikiTBar.Controls.Add(Me.TBarZalaczniki)
    Me.PnlZalacznikiTBar.Dock = System.Windows.Forms.DockStyle.Top
    Me.PnlZalacznikiTBar.Location = New System.Drawing.Point(0, 0)
    Me.PnlZalacznikiTBar.Name = "PnlZalacznikiTBar"
    Me.PnlZalacznikiTBar.Size = New System.Drawing.Size(804, 29)
    Me.PnlZalacznikiTBar.TabIndex = 7
    '
    'TBarZalaczniki
    '
    Me.TBarZalaczniki.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
    Me.TBarZalaczniki.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarBtZalacznikiNew, Me.TBarBtZalacznikiOpen, Me.TBarBtZalacznikiSep01, Me.TBarBtZalacznikiDelete, Me.TBarZalacznikiSep02, Me.TBarZalacznikiMoveUp, Me.TBarZalacznikiMoveDown})
    Me.TBarZalaczniki.DropDownArrows = True
    Me.TBarZalaczniki.ImageList = Me.ImgTBar
    Me.TBarZalaczniki.Location = New System.Drawing.Point(0, 0)
    Me.TBarZalaczniki.Name = "TBarZalaczniki"
    Me.TBarZalaczniki.ShowToolTips = True
    Me.TBarZalaczniki.Size = New System.Drawing.Size(804, 28)
    Me.TBarZalaczniki.TabIndex = 6
    '
    'TBarBtZalacznikiNew
    '
    Me.TBarBtZalacznikiNew.ImageIndex = 0
    Me.TBarBtZalacznikiNew.Name = "TBarBtZalacznikiNew"
    Me.TBarBtZalacznikiNew.Tag = "NEWZALACZNIK"
    Me.TBarBtZalacznikiNew.ToolTipText = "Nowy załącznik"
    '
    'TBarBtZalacznikiOpen
    '
    Me.TBarBtZalacznikiOpen.ImageIndex = 3
    Me.TBarBtZalacznikiOpen.Name = "TBarBtZalacznikiOpen"
    Me.TBarBtZalacznikiOpen.Tag = "OPENZALACZNIK"
    Me.TBarBtZalacznikiOpen.ToolTipText = "Edycja"
    '
    'TBarBtZalacznikiSep01
    '
    Me.TBarBtZalacznikiSep01.Name = "TBarBtZalacznikiSep01"
    Me.TBarBtZalacznikiSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
    '
    'TBarBtZalacznikiDelete
    '
    Me.TBarBtZalacznikiDelete.ImageIndex = 2
    Me.TBarBtZalacznikiDelete.Name = "TBarBtZalacznikiDelete"
    Me.TBarBtZalacznikiDelete.Tag = "DELETEZALACZNIK"
    Me.TBarBtZalacznikiDelete.ToolTipText = "Usuń zaznaczony element"
    '
    'TBarZalacznikiSep02
    '
    Me.TBarZalacznikiSep02.Name = "TBarZalacznikiSep02"
    Me.TBarZalacznikiSep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
    '
    'TBarZalacznikiMoveUp
    '
    Me.TBarZalacznikiMoveUp.ImageIndex = 5
    Me.TBarZalacznikiMoveUp.Name = "TBarZalacznikiMoveUp"
    Me.TBarZalacznikiMoveUp.Tag = "MOVEUPZALACZNIK"
    '
    'TBarZalacznikiMoveDown
    '
    Me.TBarZalacznikiMoveDown.ImageIndex = 6
    Me.TBarZalacznikiMoveDown.Name = "TBarZalacznikiMoveDown"
    Me.TBarZalacznikiMoveDown.Tag = "MOVEDOWNZALACZNIK"
    '
    'TSMain
    '
    Me.TSMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsMainBtRun, Me.TsMainBtPrint})
    Me.TSMain.Location = New System.Drawing.Point(3, 18)
    Me.TSMain.Name = "TSMain"
    Me.TSMain.Size = New System.Drawing.Size(812, 25)
    Me.TSMain.TabIndex = 8
    '
    'TsMainBtRun
    '
    Me.TsMainBtRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.TsMainBtRun.Image = CType(resources.GetObject("TsMainBtRun.Image"), System.Drawing.Image)
    Me.TsMainBtRun.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.TsMainBtRun.Name = "TsMainBtRun"
    Me.TsMainBtRun.Size = New System.Drawing.Size(29, 22)
    Me.TsMainBtRun.Tag = "RUN"
    Me.TsMainBtRun.ToolTipText = "Oblicz"
    '
    'TsMainBtPrint
    '
    Me.TsMainBtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.TsMainBtPrint.Image = My.Resources.Resources.Print
    Me.TsMainBtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.TsMainBtPrint.Name = "TsMainBtPrint"
    Me.TsMainBtPrint.Size = New System.Drawing.Size(29, 22)
    Me.TsMainBtPrint.Tag = "PRINT"
    Me.TsMainBtPrint.ToolTipText = "Drukuj"
    '
    'CtxMnuLstV
    '
    Me.CtxMnuLstV.ImageList = Me.ImgTBar
    Me.CtxMnuLstV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuNewPozycja, Me.CtxMnuNewPozycjaRozwiniecia, Me.CtxMnuNewSubKonta, Me.CtxMnuNewAddPozycje, Me.CtxMnuSep01, Me.CtxMnuOpen, Me.CtxMnuSep02, Me.CtxMnuDelete, Me.CtxMnuSep03, Me.CtxMnuMoveUp, Me.CtxMnuMoveDown, Me.CtxMnuSep04, Me.CtxMnuOblicz, Me.CtxMnuPrint})
    '
    'CtxMnuNewPozycja
    '
    Me.CtxMnuNewPozycja.ImageIndex = 0
    Me.CtxMnuNewPozycja.Index = 0
    Me.CtxMnuNewPozycja.OwnerDraw = True
    Me.CtxMnuNewPozycja.Tag = "NEWPOZYCJA"
    Me.CtxMnuNewPozycja.Text = "Dodaj pozycję"
    '
    'CtxMnuNewPozycjaRozwiniecia
    '
    Me.CtxMnuNewPozycjaRozwiniecia.ImageIndex = 1
    Me.CtxMnuNewPozycjaRozwiniecia.Index = 1
    Me.CtxMnuNewPozycjaRozwiniecia.OwnerDraw = True
    Me.CtxMnuNewPozycjaRozwiniecia.Tag = "NEWSUBPOZYCJA"
    Me.CtxMnuNewPozycjaRozwiniecia.Text = "Dodaj pozycję rozwinięcia"
    '
    'CtxMnuNewSubKonta
    '
    Me.CtxMnuNewSubKonta.ImageIndex = 9
    Me.CtxMnuNewSubKonta.Index = 2
    Me.CtxMnuNewSubKonta.OwnerDraw = True
    Me.CtxMnuNewSubKonta.Tag = "NEWSUBKONTA"
    Me.CtxMnuNewSubKonta.Text = "Dodaj pozycje rozwinięcia zgodnie z analityką konta"
    '
    'CtxMnuNewAddPozycje
    '
    Me.CtxMnuNewAddPozycje.ImageIndex = 10
    Me.CtxMnuNewAddPozycje.Index = 3
    Me.CtxMnuNewAddPozycje.OwnerDraw = True
    Me.CtxMnuNewAddPozycje.Tag = "ADDRAPORT"
    Me.CtxMnuNewAddPozycje.Text = "Dołącz pozycje z innego raportu"
    '
    'CtxMnuSep01
    '
    Me.CtxMnuSep01.Index = 4
    Me.CtxMnuSep01.Tag = ""
    Me.CtxMnuSep01.Text = "-"
    '
    'CtxMnuOpen
    '
    Me.CtxMnuOpen.ImageIndex = 3
    Me.CtxMnuOpen.Index = 5
    Me.CtxMnuOpen.OwnerDraw = True
    Me.CtxMnuOpen.Tag = "OPEN"
    Me.CtxMnuOpen.Text = "Edycja"
    '
    'CtxMnuSep02
    '
    Me.CtxMnuSep02.Index = 6
    Me.CtxMnuSep02.Tag = ""
    Me.CtxMnuSep02.Text = "-"
    '
    'CtxMnuDelete
    '
    Me.CtxMnuDelete.ImageIndex = 2
    Me.CtxMnuDelete.Index = 7
    Me.CtxMnuDelete.OwnerDraw = True
    Me.CtxMnuDelete.Tag = "DELETE"
    Me.CtxMnuDelete.Text = "Usuń"
    '
    'CtxMnuSep03
    '
    Me.CtxMnuSep03.Index = 8
    Me.CtxMnuSep03.Tag = ""
    Me.CtxMnuSep03.Text = "-"
    '
    'CtxMnuMoveUp
    '
    Me.CtxMnuMoveUp.ImageIndex = 5
    Me.CtxMnuMoveUp.Index = 9
    Me.CtxMnuMoveUp.OwnerDraw = True
    Me.CtxMnuMoveUp.Tag = "MOVEUP"
    Me.CtxMnuMoveUp.Text = "Przesuń w górę"
    '
    'CtxMnuMoveDown
    '
    Me.CtxMnuMoveDown.ImageIndex = 6
    Me.CtxMnuMoveDown.Index = 10
    Me.CtxMnuMoveDown.OwnerDraw = True
    Me.CtxMnuMoveDown.Tag = "MOVEDOWN"
    Me.CtxMnuMoveDown.Text = "Przesuń w dół"
    '
    'CtxMnuSep04
    '
    Me.CtxMnuSep04.Index = 11
    Me.CtxMnuSep04.Tag = ""
    Me.CtxMnuSep04.Text = "-"
    '
    'CtxMnuOblicz
    '
    Me.CtxMnuOblicz.ImageIndex = 4
    Me.CtxMnuOblicz.Index = 12
    Me.CtxMnuOblicz.OwnerDraw = True
    Me.CtxMnuOblicz.Tag = "RUN"
    Me.CtxMnuOblicz.Text = "Oblicz"
    '
    'CtxMnuPrint
    '
    Me.CtxMnuPrint.ImageIndex = 7
    Me.CtxMnuPrint.Index = 13
    Me.CtxMnuPrint.OwnerDraw = True
    Me.CtxMnuPrint.Tag = "PRINT"
    Me.CtxMnuPrint.Text = "Drukuj"
    '
    'frmRaportKs
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
    Me.ClientSize = New System.Drawing.Size(818, 687)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmRaportKs"
    Me.Text = "Raport księgowy"
    Me.Controls.SetChildIndex(Me.PanelFill, 0)
    Me.PanelFill.ResumeLayout(False)
    Me.PnlTop.ResumeLayout(False)
    Me.GBoxTop.ResumeLayout(False)
    Me.GBoxTop.PerformLayout()
    Me.PnlFill.ResumeLayout(False)
    Me.GBox01.ResumeLayout(False)
    Me.GBox01.PerformLayout()
    Me.PnlTabs.ResumeLayout(False)
    Me.Tab.ResumeLayout(False)
    Me.TabRaportKs.ResumeLayout(False)
    Me.PnlGBoxFill.ResumeLayout(False)
    Me.PnlGBoxTop.ResumeLayout(False)
    Me.PnlGBoxTop.PerformLayout()
    Me.TabZalaczniki.ResumeLayout(False)
    Me.PnlZalacznikiFill.ResumeLayout(False)
    Me.CtxMnuListVZalaczniki.ResumeLayout(False)
    Me.PnlZalacznikiTBar.ResumeLayout(False)
    Me.PnlZalacznikiTBar.PerformLayout()
    Me.TSMain.ResumeLayout(False)
    Me.TSMain.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

End Class
