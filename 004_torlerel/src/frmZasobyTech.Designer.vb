<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmZasobyTech
    Inherits torlerel.frmBaseItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZasobyTech))
        Me.ImgListTreeV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTBar = New System.Windows.Forms.Panel()
        Me.TBar = New System.Windows.Forms.ToolStrip()
        Me.TBarBtNew = New System.Windows.Forms.ToolStripButton()
        Me.TBarBtOpen = New System.Windows.Forms.ToolStripButton()
        Me.TBarBtSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBarBtDelete = New System.Windows.Forms.ToolStripButton()
        Me.TBarBtSep02 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBarBtPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TBarBtSep03 = New System.Windows.Forms.ToolStripSeparator()
        Me.TBarCboTypListy = New System.Windows.Forms.ToolStripComboBox()
        Me.TBarCboElementy = New System.Windows.Forms.ToolStripComboBox()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.PnlLeft = New System.Windows.Forms.Panel()
        Me.TreeV = New System.Windows.Forms.TreeView()
        Me.PnlRight = New System.Windows.Forms.Panel()
        Me.PnlRightListV = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListCtxMnu = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuListV = New torlerel.PVContextMenu()
        Me.CtxMnuListVNew = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVNewUsterka = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVOpen = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVSep01 = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVDelete = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVSep02 = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVPrint = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVPrintLokale = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuPrintZglZl = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuSep03 = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuDokZewn = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuPrintLokale = New torlerel.PVContextMenu()
        Me.CtxMnuPrintLokaleZestZasobow = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuPrintLokaleZest = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuPrintLokaleLista = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuPrintLokaleLstGlos = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuPrintLokaleMierniki = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuPrintLokaleMiernikiDo = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuPrintLokaleKorSer = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuTreeV = New torlerel.PVContextMenu()
        Me.CtxMnuTreeVDokZewn = New torlerel.PVContextMenu.CMenuItem()
        Me.PanelFill.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.TBar.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.PnlLeft.SuspendLayout()
        Me.PnlRight.SuspendLayout()
        Me.PnlRightListV.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTBar)
        Me.PanelFill.Size = New System.Drawing.Size(747, 438)
        '
        'ImgListTreeV
        '
        Me.ImgListTreeV.ImageStream = CType(resources.GetObject("ImgListTreeV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTreeV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTreeV.Images.SetKeyName(0, "")
        Me.ImgListTreeV.Images.SetKeyName(1, "")
        Me.ImgListTreeV.Images.SetKeyName(2, "")
        Me.ImgListTreeV.Images.SetKeyName(3, "Lokal.ico")
        Me.ImgListTreeV.Images.SetKeyName(4, "Narzedzia16.ico")
        Me.ImgListTreeV.Images.SetKeyName(5, "Usterka16.ico")
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBar)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(0, 0)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Size = New System.Drawing.Size(747, 30)
        Me.PnlTBar.TabIndex = 0
        '
        'TBar
        '
        Me.TBar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.TBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBarBtNew, Me.TBarBtOpen, Me.TBarBtSep01, Me.TBarBtDelete, Me.TBarBtSep02, Me.TBarBtPrint, Me.TBarBtSep03, Me.TBarCboTypListy, Me.TBarCboElementy})
        Me.TBar.Location = New System.Drawing.Point(0, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.TBar.Size = New System.Drawing.Size(747, 28)
        Me.TBar.TabIndex = 1
        Me.TBar.Text = "TBarTree"
        '
        'TBarBtNew
        '
        Me.TBarBtNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBarBtNew.Image = CType(resources.GetObject("TBarBtNew.Image"), System.Drawing.Image)
        Me.TBarBtNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBarBtNew.Name = "TBarBtNew"
        Me.TBarBtNew.Size = New System.Drawing.Size(29, 25)
        Me.TBarBtNew.Tag = "NEW"
        Me.TBarBtNew.ToolTipText = "Dodaj ..."
        '
        'TBarBtOpen
        '
        Me.TBarBtOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBarBtOpen.Image = CType(resources.GetObject("TBarBtOpen.Image"), System.Drawing.Image)
        Me.TBarBtOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TBarBtOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBarBtOpen.Name = "TBarBtOpen"
        Me.TBarBtOpen.Size = New System.Drawing.Size(29, 25)
        Me.TBarBtOpen.Tag = "OPEN"
        Me.TBarBtOpen.ToolTipText = "Edycja ..."
        '
        'TBarBtSep01
        '
        Me.TBarBtSep01.Name = "TBarBtSep01"
        Me.TBarBtSep01.Size = New System.Drawing.Size(6, 28)
        '
        'TBarBtDelete
        '
        Me.TBarBtDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBarBtDelete.Image = CType(resources.GetObject("TBarBtDelete.Image"), System.Drawing.Image)
        Me.TBarBtDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBarBtDelete.Name = "TBarBtDelete"
        Me.TBarBtDelete.Size = New System.Drawing.Size(29, 25)
        Me.TBarBtDelete.Tag = "DELETE"
        Me.TBarBtDelete.ToolTipText = "Usuń ..."
        '
        'TBarBtSep02
        '
        Me.TBarBtSep02.Name = "TBarBtSep02"
        Me.TBarBtSep02.Size = New System.Drawing.Size(6, 28)
        '
        'TBarBtPrint
        '
        Me.TBarBtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBarBtPrint.Image = CType(resources.GetObject("TBarBtPrint.Image"), System.Drawing.Image)
        Me.TBarBtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBarBtPrint.Name = "TBarBtPrint"
        Me.TBarBtPrint.Size = New System.Drawing.Size(34, 25)
        Me.TBarBtPrint.Tag = "PRINT"
        Me.TBarBtPrint.ToolTipText = "Drukuj"
        '
        'TBarBtSep03
        '
        Me.TBarBtSep03.Name = "TBarBtSep03"
        Me.TBarBtSep03.Size = New System.Drawing.Size(6, 28)
        '
        'TBarCboTypListy
        '
        Me.TBarCboTypListy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TBarCboTypListy.DropDownWidth = 100
        Me.TBarCboTypListy.Name = "TBarCboTypListy"
        Me.TBarCboTypListy.Size = New System.Drawing.Size(121, 28)
        Me.TBarCboTypListy.Tag = "CBOTYPLISTY"
        Me.TBarCboTypListy.ToolTipText = "Wybierz przeglądane elementy"
        '
        'TBarCboElementy
        '
        Me.TBarCboElementy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TBarCboElementy.Name = "TBarCboElementy"
        Me.TBarCboElementy.Size = New System.Drawing.Size(121, 28)
        Me.TBarCboElementy.Tag = "CBOELEMENTY"
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.SplitContainer)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 30)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(747, 408)
        Me.PnlFill.TabIndex = 1
        '
        'SplitContainer
        '
        Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer.Name = "SplitContainer"
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.PnlLeft)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.PnlRight)
        Me.SplitContainer.Size = New System.Drawing.Size(747, 408)
        Me.SplitContainer.SplitterDistance = 247
        Me.SplitContainer.TabIndex = 2
        '
        'PnlLeft
        '
        Me.PnlLeft.Controls.Add(Me.TreeV)
        Me.PnlLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.PnlLeft.Name = "PnlLeft"
        Me.PnlLeft.Size = New System.Drawing.Size(247, 408)
        Me.PnlLeft.TabIndex = 1
        '
        'TreeV
        '
        Me.TreeV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeV.HideSelection = False
        Me.TreeV.ImageIndex = 0
        Me.TreeV.ImageList = Me.ImgListTreeV
        Me.TreeV.Location = New System.Drawing.Point(0, 0)
        Me.TreeV.Name = "TreeV"
        Me.TreeV.SelectedImageIndex = 0
        Me.TreeV.Size = New System.Drawing.Size(247, 408)
        Me.TreeV.TabIndex = 507
        Me.TreeV.Tag = "DEFAULT"
        '
        'PnlRight
        '
        Me.PnlRight.Controls.Add(Me.PnlRightListV)
        Me.PnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlRight.Location = New System.Drawing.Point(0, 0)
        Me.PnlRight.Name = "PnlRight"
        Me.PnlRight.Size = New System.Drawing.Size(496, 408)
        Me.PnlRight.TabIndex = 2
        '
        'PnlRightListV
        '
        Me.PnlRightListV.Controls.Add(Me.ListV)
        Me.PnlRightListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlRightListV.Location = New System.Drawing.Point(0, 0)
        Me.PnlRightListV.Name = "PnlRightListV"
        Me.PnlRightListV.Size = New System.Drawing.Size(496, 408)
        Me.PnlRightListV.TabIndex = 506
        '
        'ListV
        '
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(0, 0)
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(496, 408)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 1
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "Lokal.ico")
        Me.ImgListV.Images.SetKeyName(1, "Narzedzia16.ico")
        Me.ImgListV.Images.SetKeyName(2, "Usterka16.ico")
        Me.ImgListV.Images.SetKeyName(3, "Instalacje16.ico")
        Me.ImgListV.Images.SetKeyName(4, "Sum16.ico")
        Me.ImgListV.Images.SetKeyName(5, "PlusSmall.ico")
        Me.ImgListV.Images.SetKeyName(6, "MinusSmall.ico")
        Me.ImgListV.Images.SetKeyName(7, "BrakZnaku.ico")
        Me.ImgListV.Images.SetKeyName(8, "Ok2.ico")
        '
        'ImgListCtxMnu
        '
        Me.ImgListCtxMnu.ImageStream = CType(resources.GetObject("ImgListCtxMnu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListCtxMnu.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListCtxMnu.Images.SetKeyName(0, "New16.ico")
        Me.ImgListCtxMnu.Images.SetKeyName(1, "Open16.ico")
        Me.ImgListCtxMnu.Images.SetKeyName(2, "Delete16.ico")
        Me.ImgListCtxMnu.Images.SetKeyName(3, "Print16.ico")
        Me.ImgListCtxMnu.Images.SetKeyName(4, "Narzedzia16.ico")
        Me.ImgListCtxMnu.Images.SetKeyName(5, "CLIP07.ICO")
        '
        'CtxMnuListV
        '
        Me.CtxMnuListV.ImageList = Me.ImgListCtxMnu
        Me.CtxMnuListV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuListVNew, Me.CtxMnuListVNewUsterka, Me.CtxMnuListVOpen, Me.CtxMnuListVSep01, Me.CtxMnuListVDelete, Me.CtxMnuListVSep02, Me.CtxMnuListVPrint, Me.CtxMnuListVPrintLokale, Me.CtxMnuPrintZglZl, Me.CtxMnuSep03, Me.CtxMnuDokZewn})
        '
        'CtxMnuListVNew
        '
        Me.CtxMnuListVNew.ImageIndex = 0
        Me.CtxMnuListVNew.Index = 0
        Me.CtxMnuListVNew.OwnerDraw = True
        Me.CtxMnuListVNew.Tag = "NEW"
        Me.CtxMnuListVNew.Text = "Dodaj"
        '
        'CtxMnuListVNewUsterka
        '
        Me.CtxMnuListVNewUsterka.ImageIndex = 0
        Me.CtxMnuListVNewUsterka.Index = 1
        Me.CtxMnuListVNewUsterka.OwnerDraw = True
        Me.CtxMnuListVNewUsterka.Tag = "NEWUSTERKA"
        Me.CtxMnuListVNewUsterka.Text = "Zgłoszenie usterki"
        '
        'CtxMnuListVOpen
        '
        Me.CtxMnuListVOpen.ImageIndex = 1
        Me.CtxMnuListVOpen.Index = 2
        Me.CtxMnuListVOpen.OwnerDraw = True
        Me.CtxMnuListVOpen.Tag = "OPEN"
        Me.CtxMnuListVOpen.Text = "Edycja ..."
        '
        'CtxMnuListVSep01
        '
        Me.CtxMnuListVSep01.Index = 3
        Me.CtxMnuListVSep01.Tag = ""
        Me.CtxMnuListVSep01.Text = "-"
        '
        'CtxMnuListVDelete
        '
        Me.CtxMnuListVDelete.ImageIndex = 2
        Me.CtxMnuListVDelete.Index = 4
        Me.CtxMnuListVDelete.OwnerDraw = True
        Me.CtxMnuListVDelete.Tag = "DELETE"
        Me.CtxMnuListVDelete.Text = "Usuń"
        '
        'CtxMnuListVSep02
        '
        Me.CtxMnuListVSep02.Index = 5
        Me.CtxMnuListVSep02.Tag = ""
        Me.CtxMnuListVSep02.Text = "-"
        '
        'CtxMnuListVPrint
        '
        Me.CtxMnuListVPrint.ImageIndex = 3
        Me.CtxMnuListVPrint.Index = 6
        Me.CtxMnuListVPrint.OwnerDraw = True
        Me.CtxMnuListVPrint.Tag = "PRINT"
        Me.CtxMnuListVPrint.Text = "Drukuj"
        '
        'CtxMnuListVPrintLokale
        '
        Me.CtxMnuListVPrintLokale.ImageIndex = 3
        Me.CtxMnuListVPrintLokale.Index = 7
        Me.CtxMnuListVPrintLokale.OwnerDraw = True
        Me.CtxMnuListVPrintLokale.Tag = ""
        Me.CtxMnuListVPrintLokale.Text = "Drukuj"
        '
        'CtxMnuPrintZglZl
        '
        Me.CtxMnuPrintZglZl.Index = 8
        Me.CtxMnuPrintZglZl.Tag = "PRINTUSTERKAZGLZL"
        Me.CtxMnuPrintZglZl.Text = "Druk zgłoszenia / zlecenia"
        '
        'CtxMnuSep03
        '
        Me.CtxMnuSep03.Index = 9
        Me.CtxMnuSep03.Tag = ""
        Me.CtxMnuSep03.Text = "-"
        '
        'CtxMnuDokZewn
        '
        Me.CtxMnuDokZewn.ImageIndex = 5
        Me.CtxMnuDokZewn.Index = 10
        Me.CtxMnuDokZewn.OwnerDraw = True
        Me.CtxMnuDokZewn.Tag = "DOKZEWN_LOKAL"
        Me.CtxMnuDokZewn.Text = "Dokumenty"
        '
        'CtxMnuPrintLokale
        '
        Me.CtxMnuPrintLokale.ImageList = Nothing
        Me.CtxMnuPrintLokale.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuPrintLokaleZestZasobow, Me.CtxMnuPrintLokaleZest, Me.CtxMnuPrintLokaleLista, Me.CtxMnuPrintLokaleLstGlos, Me.CtxMnuPrintLokaleMierniki, Me.CtxMnuPrintLokaleMiernikiDo, Me.CtxMnuPrintLokaleKorSer})
        '
        'CtxMnuPrintLokaleZestZasobow
        '
        Me.CtxMnuPrintLokaleZestZasobow.Index = 0
        Me.CtxMnuPrintLokaleZestZasobow.Tag = "PRINTZASOBYZB"
        Me.CtxMnuPrintLokaleZestZasobow.Text = "Zestawienie zasobów"
        '
        'CtxMnuPrintLokaleZest
        '
        Me.CtxMnuPrintLokaleZest.Index = 1
        Me.CtxMnuPrintLokaleZest.Tag = "PRINTZASOBYLOKALE"
        Me.CtxMnuPrintLokaleZest.Text = "Zestawienie lokali"
        '
        'CtxMnuPrintLokaleLista
        '
        Me.CtxMnuPrintLokaleLista.Index = 2
        Me.CtxMnuPrintLokaleLista.Tag = "PRINTZASOBYLISTA"
        Me.CtxMnuPrintLokaleLista.Text = "Uniwersalna lista lokali"
        '
        'CtxMnuPrintLokaleLstGlos
        '
        Me.CtxMnuPrintLokaleLstGlos.Index = 3
        Me.CtxMnuPrintLokaleLstGlos.Tag = "PRINTZASOBYGLOSY"
        Me.CtxMnuPrintLokaleLstGlos.Text = "Lista do głosowania"
        '
        'CtxMnuPrintLokaleMierniki
        '
        Me.CtxMnuPrintLokaleMierniki.Index = 4
        Me.CtxMnuPrintLokaleMierniki.Tag = "PRINTZASOBYMIERNIKI"
        Me.CtxMnuPrintLokaleMierniki.Text = "Lista do odczytu mierników"
        '
        'CtxMnuPrintLokaleMiernikiDo
        '
        Me.CtxMnuPrintLokaleMiernikiDo.Index = 5
        Me.CtxMnuPrintLokaleMiernikiDo.Tag = "PRINTZASOBYMIERNIKIDO"
        Me.CtxMnuPrintLokaleMiernikiDo.Text = "Lista mierników do legalizacji"
        '
        'CtxMnuPrintLokaleKorSer
        '
        Me.CtxMnuPrintLokaleKorSer.Index = 6
        Me.CtxMnuPrintLokaleKorSer.Tag = "PRINTZASOBYKORSER"
        Me.CtxMnuPrintLokaleKorSer.Text = "Korespondencja seryjna"
        '
        'CtxMnuTreeV
        '
        Me.CtxMnuTreeV.ImageList = Me.ImgListCtxMnu
        Me.CtxMnuTreeV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuTreeVDokZewn})
        '
        'CtxMnuTreeVDokZewn
        '
        Me.CtxMnuTreeVDokZewn.ImageIndex = 5
        Me.CtxMnuTreeVDokZewn.Index = 0
        Me.CtxMnuTreeVDokZewn.OwnerDraw = True
        Me.CtxMnuTreeVDokZewn.Tag = "DOKZEWN_ZASOBY"
        Me.CtxMnuTreeVDokZewn.Text = "Dokumenty"
        '
        'frmZasobyTech
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(747, 475)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmZasobyTech"
        Me.Text = "Zasoby techniczne"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.TBar.ResumeLayout(False)
        Me.TBar.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        Me.PnlLeft.ResumeLayout(False)
        Me.PnlRight.ResumeLayout(False)
        Me.PnlRightListV.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#Disable Warning IDE1006 ' Naming Styles
    Friend WithEvents ImgListTreeV As ImageList
    Friend WithEvents PnlFill As Panel
    Friend WithEvents SplitContainer As SplitContainer
    Friend WithEvents PnlLeft As Panel
    Friend WithEvents PnlRight As Panel
    Friend WithEvents PnlRightListV As Panel
    Friend WithEvents ListV As ListView
    Friend WithEvents PnlTBar As Panel
    Friend WithEvents TBar As ToolStrip
    Friend WithEvents TBarBtNew As ToolStripButton
    Friend WithEvents TBarBtOpen As ToolStripButton
    Friend WithEvents TBarBtSep01 As ToolStripSeparator
    Friend WithEvents TBarBtDelete As ToolStripButton
    Friend WithEvents TBarBtSep02 As ToolStripSeparator
    Friend WithEvents TBarBtPrint As ToolStripDropDownButton
    Friend WithEvents TBarBtSep03 As ToolStripSeparator
    Friend WithEvents TBarCboTypListy As ToolStripComboBox
    Friend WithEvents TreeV As TreeView
    Friend WithEvents TBarCboElementy As ToolStripComboBox
    Friend WithEvents ImgListV As ImageList
    Friend WithEvents ImgListCtxMnu As ImageList
    Friend WithEvents CtxMnuListV As PVContextMenu
    Friend CtxMnuListVNew As PVContextMenu.CMenuItem
    Friend CtxMnuListVOpen As PVContextMenu.CMenuItem
    Friend CtxMnuListVSep01 As PVContextMenu.CMenuItem
    Friend CtxMnuListVDelete As PVContextMenu.CMenuItem
    Friend CtxMnuListVPrint As PVContextMenu.CMenuItem
    Friend CtxMnuListVSep02 As PVContextMenu.CMenuItem
    Friend CtxMnuListVNewUsterka As PVContextMenu.CMenuItem
    Friend WithEvents CtxMnuPrintLokale As PVContextMenu
    Friend CtxMnuPrintLokaleZestZasobow As PVContextMenu.CMenuItem
    Friend CtxMnuPrintLokaleMierniki As PVContextMenu.CMenuItem
    Friend CtxMnuPrintLokaleZest As PVContextMenu.CMenuItem
    Friend CtxMnuPrintLokaleLista As PVContextMenu.CMenuItem
    Friend CtxMnuPrintLokaleLstGlos As PVContextMenu.CMenuItem
    Friend CtxMnuListVPrintLokale As PVContextMenu.CMenuItem
    Friend CtxMnuPrintZglZl As PVContextMenu.CMenuItem
    Friend CtxMnuPrintLokaleMiernikiDo As PVContextMenu.CMenuItem
    Friend CtxMnuSep03 As PVContextMenu.CMenuItem
    Friend CtxMnuDokZewn As PVContextMenu.CMenuItem
    Friend WithEvents CtxMnuTreeV As PVContextMenu
    Friend CtxMnuTreeVDokZewn As PVContextMenu.CMenuItem
    Friend CtxMnuPrintLokaleKorSer As PVContextMenu.CMenuItem
#Enable Warning IDE1006 ' Naming Styles
End Class
