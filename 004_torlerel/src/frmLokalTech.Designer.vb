<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLokalTech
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLokalTech))
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuMierniki = New torlerel.PVContextMenu
        Me.CtxMnuMiernikiNew = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuMiernikiOpen = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuMiernikiSep01 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuMiernikiDelete = New torlerel.PVContextMenu.CMenuItem
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTop = New System.Windows.Forms.Panel
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.LblPowierzchniaDod2 = New System.Windows.Forms.Label
        Me.TxtPowierzchniaDod2 = New System.Windows.Forms.TextBox
        Me.LblWlasciciel = New System.Windows.Forms.Label
        Me.TxtWlasciciel = New System.Windows.Forms.Label
        Me.GBoxLine01 = New System.Windows.Forms.GroupBox
        Me.LblPlatnik = New System.Windows.Forms.Label
        Me.TxtIloscIzb = New System.Windows.Forms.TextBox
        Me.LblIloscIzb = New System.Windows.Forms.Label
        Me.LblPowierzchniaDod = New System.Windows.Forms.Label
        Me.TxtPowierzchniaDod = New System.Windows.Forms.TextBox
        Me.LblUdzial = New System.Windows.Forms.Label
        Me.TxtIloscOsob = New System.Windows.Forms.TextBox
        Me.LblIloscOsob = New System.Windows.Forms.Label
        Me.TxtUdzial = New System.Windows.Forms.TextBox
        Me.LblPowierzchnia = New System.Windows.Forms.Label
        Me.TxtPowierzchnia = New System.Windows.Forms.TextBox
        Me.LblTypLokalu = New System.Windows.Forms.Label
        Me.CboTypLokalu = New System.Windows.Forms.ComboBox
        Me.TxtPlatnik = New System.Windows.Forms.Label
        Me.LblNr = New System.Windows.Forms.Label
        Me.TxtNrLokalu = New System.Windows.Forms.TextBox
        Me.PnlFill = New System.Windows.Forms.Panel
        Me.Tab = New System.Windows.Forms.TabControl
        Me.TabMierniki = New System.Windows.Forms.TabPage
        Me.PnlListVMierniki = New System.Windows.Forms.Panel
        Me.ListVMierniki = New System.Windows.Forms.ListView
        Me.CHMiernikiTyp = New System.Windows.Forms.ColumnHeader
        Me.CHMiernikiNumer = New System.Windows.Forms.ColumnHeader
        Me.CHMiernikiWskaznik = New System.Windows.Forms.ColumnHeader
        Me.CHMiernikiStanP = New System.Windows.Forms.ColumnHeader
        Me.CHMiernikDataDo = New System.Windows.Forms.ColumnHeader
        Me.PnlTBarMierniki = New System.Windows.Forms.Panel
        Me.TBarMierniki = New System.Windows.Forms.ToolBar
        Me.TBarMiernikiNew = New System.Windows.Forms.ToolBarButton
        Me.TBarMiernikiOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarMiernikiSep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarMiernikiDelete = New System.Windows.Forms.ToolBarButton
        Me.TabDokumenty = New System.Windows.Forms.TabPage
        Me.PnlListVDokumenty = New System.Windows.Forms.Panel
        Me.ListVDokumenty = New System.Windows.Forms.ListView
        Me.CHDokumentyNazwa = New System.Windows.Forms.ColumnHeader
        Me.CHDokumentyTyp = New System.Windows.Forms.ColumnHeader
        Me.ImgListDokumenty = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTBarDokumenty = New System.Windows.Forms.Panel
        Me.TBarDokumenty = New System.Windows.Forms.ToolBar
        Me.TBarDokumentyBtNew = New System.Windows.Forms.ToolBarButton
        Me.TBarDokumentyBtOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarDokumentyBtSep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarDokumentyBtDelete = New System.Windows.Forms.ToolBarButton
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabMierniki.SuspendLayout()
        Me.PnlListVMierniki.SuspendLayout()
        Me.PnlTBarMierniki.SuspendLayout()
        Me.TabDokumenty.SuspendLayout()
        Me.PnlListVDokumenty.SuspendLayout()
        Me.PnlTBarDokumenty.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(854, 527)
        '
        'ImgListTb
        '
        Me.ImgListTb.ImageStream = CType(resources.GetObject("ImgListTb.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTb.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTb.Images.SetKeyName(0, "")
        Me.ImgListTb.Images.SetKeyName(1, "")
        Me.ImgListTb.Images.SetKeyName(2, "")
        Me.ImgListTb.Images.SetKeyName(3, "")
        '
        'CtxMnuMierniki
        '
        Me.CtxMnuMierniki.ImageList = Me.ImgListTb
        Me.CtxMnuMierniki.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuMiernikiNew, Me.CtxMnuMiernikiOpen, Me.CtxMnuMiernikiSep01, Me.CtxMnuMiernikiDelete})
        '
        'CtxMnuMiernikiNew
        '
        Me.CtxMnuMiernikiNew.ImageIndex = 0
        Me.CtxMnuMiernikiNew.Index = 0
        Me.CtxMnuMiernikiNew.OwnerDraw = True
        Me.CtxMnuMiernikiNew.Tag = "NEWMIERNIK"
        Me.CtxMnuMiernikiNew.Text = "Nowy miernik"
        '
        'CtxMnuMiernikiOpen
        '
        Me.CtxMnuMiernikiOpen.ImageIndex = 2
        Me.CtxMnuMiernikiOpen.Index = 1
        Me.CtxMnuMiernikiOpen.OwnerDraw = True
        Me.CtxMnuMiernikiOpen.Tag = "OPENMIERNIK"
        Me.CtxMnuMiernikiOpen.Text = "Edycja"
        '
        'CtxMnuMiernikiSep01
        '
        Me.CtxMnuMiernikiSep01.Index = 2
        Me.CtxMnuMiernikiSep01.Tag = ""
        Me.CtxMnuMiernikiSep01.Text = "-"
        '
        'CtxMnuMiernikiDelete
        '
        Me.CtxMnuMiernikiDelete.ImageIndex = 3
        Me.CtxMnuMiernikiDelete.Index = 3
        Me.CtxMnuMiernikiDelete.OwnerDraw = True
        Me.CtxMnuMiernikiDelete.Tag = "DELETEMIERNIK"
        Me.CtxMnuMiernikiDelete.Text = "Usuń"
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
        Me.PnlTop.Controls.Add(Me.GBox)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(854, 190)
        Me.PnlTop.TabIndex = 0
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblPowierzchniaDod2)
        Me.GBox.Controls.Add(Me.TxtPowierzchniaDod2)
        Me.GBox.Controls.Add(Me.LblWlasciciel)
        Me.GBox.Controls.Add(Me.TxtWlasciciel)
        Me.GBox.Controls.Add(Me.GBoxLine01)
        Me.GBox.Controls.Add(Me.LblPlatnik)
        Me.GBox.Controls.Add(Me.TxtIloscIzb)
        Me.GBox.Controls.Add(Me.LblIloscIzb)
        Me.GBox.Controls.Add(Me.LblPowierzchniaDod)
        Me.GBox.Controls.Add(Me.TxtPowierzchniaDod)
        Me.GBox.Controls.Add(Me.LblUdzial)
        Me.GBox.Controls.Add(Me.TxtIloscOsob)
        Me.GBox.Controls.Add(Me.LblIloscOsob)
        Me.GBox.Controls.Add(Me.TxtUdzial)
        Me.GBox.Controls.Add(Me.LblPowierzchnia)
        Me.GBox.Controls.Add(Me.TxtPowierzchnia)
        Me.GBox.Controls.Add(Me.LblTypLokalu)
        Me.GBox.Controls.Add(Me.CboTypLokalu)
        Me.GBox.Controls.Add(Me.TxtPlatnik)
        Me.GBox.Controls.Add(Me.LblNr)
        Me.GBox.Controls.Add(Me.TxtNrLokalu)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(854, 190)
        Me.GBox.TabIndex = 112
        Me.GBox.TabStop = False
        '
        'LblPowierzchniaDod2
        '
        Me.LblPowierzchniaDod2.Location = New System.Drawing.Point(191, 72)
        Me.LblPowierzchniaDod2.Name = "LblPowierzchniaDod2"
        Me.LblPowierzchniaDod2.Size = New System.Drawing.Size(88, 23)
        Me.LblPowierzchniaDod2.TabIndex = 42
        Me.LblPowierzchniaDod2.Text = "Pow. dod. 2"
        Me.LblPowierzchniaDod2.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TxtPowierzchniaDod2
        '
        Me.TxtPowierzchniaDod2.Location = New System.Drawing.Point(194, 101)
        Me.TxtPowierzchniaDod2.MaxLength = 10
        Me.TxtPowierzchniaDod2.Name = "TxtPowierzchniaDod2"
        Me.TxtPowierzchniaDod2.Size = New System.Drawing.Size(85, 22)
        Me.TxtPowierzchniaDod2.TabIndex = 41
        Me.TxtPowierzchniaDod2.Tag = ""
        Me.TxtPowierzchniaDod2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblWlasciciel
        '
        Me.LblWlasciciel.Location = New System.Drawing.Point(502, 72)
        Me.LblWlasciciel.Name = "LblWlasciciel"
        Me.LblWlasciciel.Size = New System.Drawing.Size(212, 23)
        Me.LblWlasciciel.TabIndex = 40
        Me.LblWlasciciel.Text = "Właściciel"
        Me.LblWlasciciel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtWlasciciel
        '
        Me.TxtWlasciciel.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWlasciciel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtWlasciciel.Location = New System.Drawing.Point(502, 101)
        Me.TxtWlasciciel.Name = "TxtWlasciciel"
        Me.TxtWlasciciel.Size = New System.Drawing.Size(340, 20)
        Me.TxtWlasciciel.TabIndex = 9
        Me.TxtWlasciciel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GBoxLine01
        '
        Me.GBoxLine01.Location = New System.Drawing.Point(467, 15)
        Me.GBoxLine01.Name = "GBoxLine01"
        Me.GBoxLine01.Size = New System.Drawing.Size(5, 163)
        Me.GBoxLine01.TabIndex = 37
        Me.GBoxLine01.TabStop = False
        '
        'LblPlatnik
        '
        Me.LblPlatnik.Location = New System.Drawing.Point(502, 9)
        Me.LblPlatnik.Name = "LblPlatnik"
        Me.LblPlatnik.Size = New System.Drawing.Size(212, 23)
        Me.LblPlatnik.TabIndex = 36
        Me.LblPlatnik.Text = "Płatnik"
        Me.LblPlatnik.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtIloscIzb
        '
        Me.TxtIloscIzb.Location = New System.Drawing.Point(376, 38)
        Me.TxtIloscIzb.MaxLength = 10
        Me.TxtIloscIzb.Name = "TxtIloscIzb"
        Me.TxtIloscIzb.Size = New System.Drawing.Size(72, 22)
        Me.TxtIloscIzb.TabIndex = 6
        Me.TxtIloscIzb.Tag = ""
        Me.TxtIloscIzb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblIloscIzb
        '
        Me.LblIloscIzb.Location = New System.Drawing.Point(376, 9)
        Me.LblIloscIzb.Name = "LblIloscIzb"
        Me.LblIloscIzb.Size = New System.Drawing.Size(72, 23)
        Me.LblIloscIzb.TabIndex = 34
        Me.LblIloscIzb.Text = "Ilość izb"
        Me.LblIloscIzb.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblPowierzchniaDod
        '
        Me.LblPowierzchniaDod.Location = New System.Drawing.Point(100, 72)
        Me.LblPowierzchniaDod.Name = "LblPowierzchniaDod"
        Me.LblPowierzchniaDod.Size = New System.Drawing.Size(88, 23)
        Me.LblPowierzchniaDod.TabIndex = 33
        Me.LblPowierzchniaDod.Text = "Pow. dod."
        Me.LblPowierzchniaDod.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TxtPowierzchniaDod
        '
        Me.TxtPowierzchniaDod.Location = New System.Drawing.Point(103, 101)
        Me.TxtPowierzchniaDod.MaxLength = 10
        Me.TxtPowierzchniaDod.Name = "TxtPowierzchniaDod"
        Me.TxtPowierzchniaDod.Size = New System.Drawing.Size(85, 22)
        Me.TxtPowierzchniaDod.TabIndex = 4
        Me.TxtPowierzchniaDod.Tag = ""
        Me.TxtPowierzchniaDod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblUdzial
        '
        Me.LblUdzial.Location = New System.Drawing.Point(285, 11)
        Me.LblUdzial.Name = "LblUdzial"
        Me.LblUdzial.Size = New System.Drawing.Size(85, 23)
        Me.LblUdzial.TabIndex = 31
        Me.LblUdzial.Text = "Udział [%]"
        Me.LblUdzial.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtIloscOsob
        '
        Me.TxtIloscOsob.Location = New System.Drawing.Point(285, 101)
        Me.TxtIloscOsob.MaxLength = 10
        Me.TxtIloscOsob.Name = "TxtIloscOsob"
        Me.TxtIloscOsob.Size = New System.Drawing.Size(85, 22)
        Me.TxtIloscOsob.TabIndex = 5
        Me.TxtIloscOsob.Tag = ""
        Me.TxtIloscOsob.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblIloscOsob
        '
        Me.LblIloscOsob.Location = New System.Drawing.Point(285, 72)
        Me.LblIloscOsob.Name = "LblIloscOsob"
        Me.LblIloscOsob.Size = New System.Drawing.Size(85, 23)
        Me.LblIloscOsob.TabIndex = 29
        Me.LblIloscOsob.Text = "Ilość osób"
        Me.LblIloscOsob.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TxtUdzial
        '
        Me.TxtUdzial.Location = New System.Drawing.Point(285, 38)
        Me.TxtUdzial.MaxLength = 10
        Me.TxtUdzial.Name = "TxtUdzial"
        Me.TxtUdzial.Size = New System.Drawing.Size(85, 22)
        Me.TxtUdzial.TabIndex = 2
        Me.TxtUdzial.Tag = ""
        Me.TxtUdzial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblPowierzchnia
        '
        Me.LblPowierzchnia.Location = New System.Drawing.Point(12, 72)
        Me.LblPowierzchnia.Name = "LblPowierzchnia"
        Me.LblPowierzchnia.Size = New System.Drawing.Size(85, 23)
        Me.LblPowierzchnia.TabIndex = 27
        Me.LblPowierzchnia.Text = "Pow."
        Me.LblPowierzchnia.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TxtPowierzchnia
        '
        Me.TxtPowierzchnia.Location = New System.Drawing.Point(12, 101)
        Me.TxtPowierzchnia.MaxLength = 10
        Me.TxtPowierzchnia.Name = "TxtPowierzchnia"
        Me.TxtPowierzchnia.Size = New System.Drawing.Size(85, 22)
        Me.TxtPowierzchnia.TabIndex = 3
        Me.TxtPowierzchnia.Tag = ""
        Me.TxtPowierzchnia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblTypLokalu
        '
        Me.LblTypLokalu.Location = New System.Drawing.Point(12, 9)
        Me.LblTypLokalu.Name = "LblTypLokalu"
        Me.LblTypLokalu.Size = New System.Drawing.Size(100, 23)
        Me.LblTypLokalu.TabIndex = 25
        Me.LblTypLokalu.Text = "Typ lokalu"
        Me.LblTypLokalu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboTypLokalu
        '
        Me.CboTypLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypLokalu.Location = New System.Drawing.Point(12, 36)
        Me.CboTypLokalu.Name = "CboTypLokalu"
        Me.CboTypLokalu.Size = New System.Drawing.Size(176, 24)
        Me.CboTypLokalu.TabIndex = 0
        Me.CboTypLokalu.Tag = "DEFAULT"
        '
        'TxtPlatnik
        '
        Me.TxtPlatnik.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPlatnik.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtPlatnik.Location = New System.Drawing.Point(502, 36)
        Me.TxtPlatnik.Name = "TxtPlatnik"
        Me.TxtPlatnik.Size = New System.Drawing.Size(340, 20)
        Me.TxtPlatnik.TabIndex = 7
        Me.TxtPlatnik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNr
        '
        Me.LblNr.Location = New System.Drawing.Point(194, 11)
        Me.LblNr.Name = "LblNr"
        Me.LblNr.Size = New System.Drawing.Size(77, 23)
        Me.LblNr.TabIndex = 23
        Me.LblNr.Text = "Nr"
        Me.LblNr.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNrLokalu
        '
        Me.TxtNrLokalu.Location = New System.Drawing.Point(194, 38)
        Me.TxtNrLokalu.MaxLength = 10
        Me.TxtNrLokalu.Name = "TxtNrLokalu"
        Me.TxtNrLokalu.Size = New System.Drawing.Size(85, 22)
        Me.TxtNrLokalu.TabIndex = 1
        Me.TxtNrLokalu.Tag = ""
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.Tab)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 190)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(854, 337)
        Me.PnlFill.TabIndex = 1
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabMierniki)
        Me.Tab.Controls.Add(Me.TabDokumenty)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(854, 337)
        Me.Tab.TabIndex = 113
        '
        'TabMierniki
        '
        Me.TabMierniki.Controls.Add(Me.PnlListVMierniki)
        Me.TabMierniki.Controls.Add(Me.PnlTBarMierniki)
        Me.TabMierniki.Location = New System.Drawing.Point(4, 25)
        Me.TabMierniki.Name = "TabMierniki"
        Me.TabMierniki.Size = New System.Drawing.Size(846, 308)
        Me.TabMierniki.TabIndex = 1
        Me.TabMierniki.Tag = "MIERNIKI"
        Me.TabMierniki.Text = "Mierniki"
        Me.TabMierniki.UseVisualStyleBackColor = True
        Me.TabMierniki.Visible = False
        '
        'PnlListVMierniki
        '
        Me.PnlListVMierniki.Controls.Add(Me.ListVMierniki)
        Me.PnlListVMierniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListVMierniki.Location = New System.Drawing.Point(0, 27)
        Me.PnlListVMierniki.Name = "PnlListVMierniki"
        Me.PnlListVMierniki.Size = New System.Drawing.Size(846, 281)
        Me.PnlListVMierniki.TabIndex = 16
        '
        'ListVMierniki
        '
        Me.ListVMierniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHMiernikiTyp, Me.CHMiernikiNumer, Me.CHMiernikiWskaznik, Me.CHMiernikiStanP, Me.CHMiernikDataDo})
        Me.ListVMierniki.ContextMenu = Me.CtxMnuMierniki
        Me.ListVMierniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVMierniki.FullRowSelect = True
        Me.ListVMierniki.HideSelection = False
        Me.ListVMierniki.Location = New System.Drawing.Point(0, 0)
        Me.ListVMierniki.Name = "ListVMierniki"
        Me.ListVMierniki.Size = New System.Drawing.Size(846, 281)
        Me.ListVMierniki.SmallImageList = Me.ImgListV
        Me.ListVMierniki.TabIndex = 15
        Me.ListVMierniki.UseCompatibleStateImageBehavior = False
        Me.ListVMierniki.View = System.Windows.Forms.View.Details
        '
        'CHMiernikiTyp
        '
        Me.CHMiernikiTyp.Text = "Typ miernika"
        Me.CHMiernikiTyp.Width = 200
        '
        'CHMiernikiNumer
        '
        Me.CHMiernikiNumer.Text = "Numer"
        Me.CHMiernikiNumer.Width = 80
        '
        'CHMiernikiWskaznik
        '
        Me.CHMiernikiWskaznik.Text = "Wskaźnik"
        Me.CHMiernikiWskaznik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHMiernikiWskaznik.Width = 80
        '
        'CHMiernikiStanP
        '
        Me.CHMiernikiStanP.Text = "Stan pocz."
        Me.CHMiernikiStanP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHMiernikiStanP.Width = 80
        '
        'CHMiernikDataDo
        '
        Me.CHMiernikDataDo.Text = "Legalny do"
        Me.CHMiernikDataDo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHMiernikDataDo.Width = 80
        '
        'PnlTBarMierniki
        '
        Me.PnlTBarMierniki.Controls.Add(Me.TBarMierniki)
        Me.PnlTBarMierniki.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBarMierniki.Location = New System.Drawing.Point(0, 0)
        Me.PnlTBarMierniki.Name = "PnlTBarMierniki"
        Me.PnlTBarMierniki.Size = New System.Drawing.Size(846, 27)
        Me.PnlTBarMierniki.TabIndex = 15
        '
        'TBarMierniki
        '
        Me.TBarMierniki.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarMierniki.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarMiernikiNew, Me.TBarMiernikiOpen, Me.TBarMiernikiSep01, Me.TBarMiernikiDelete})
        Me.TBarMierniki.Divider = False
        Me.TBarMierniki.DropDownArrows = True
        Me.TBarMierniki.ImageList = Me.ImgListTb
        Me.TBarMierniki.Location = New System.Drawing.Point(0, 0)
        Me.TBarMierniki.Name = "TBarMierniki"
        Me.TBarMierniki.ShowToolTips = True
        Me.TBarMierniki.Size = New System.Drawing.Size(846, 26)
        Me.TBarMierniki.TabIndex = 2
        '
        'TBarMiernikiNew
        '
        Me.TBarMiernikiNew.ImageIndex = 0
        Me.TBarMiernikiNew.Name = "TBarMiernikiNew"
        Me.TBarMiernikiNew.Tag = "NEWMIERNIK"
        Me.TBarMiernikiNew.ToolTipText = "Dodaj miernik"
        '
        'TBarMiernikiOpen
        '
        Me.TBarMiernikiOpen.ImageIndex = 2
        Me.TBarMiernikiOpen.Name = "TBarMiernikiOpen"
        Me.TBarMiernikiOpen.Tag = "OPENMIERNIK"
        Me.TBarMiernikiOpen.ToolTipText = "Edycja"
        '
        'TBarMiernikiSep01
        '
        Me.TBarMiernikiSep01.Name = "TBarMiernikiSep01"
        Me.TBarMiernikiSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarMiernikiDelete
        '
        Me.TBarMiernikiDelete.ImageIndex = 3
        Me.TBarMiernikiDelete.Name = "TBarMiernikiDelete"
        Me.TBarMiernikiDelete.Tag = "DELETEMIERNIK"
        Me.TBarMiernikiDelete.ToolTipText = "Usuń"
        '
        'TabDokumenty
        '
        Me.TabDokumenty.Controls.Add(Me.PnlListVDokumenty)
        Me.TabDokumenty.Controls.Add(Me.PnlTBarDokumenty)
        Me.TabDokumenty.Location = New System.Drawing.Point(4, 25)
        Me.TabDokumenty.Name = "TabDokumenty"
        Me.TabDokumenty.Size = New System.Drawing.Size(846, 354)
        Me.TabDokumenty.TabIndex = 2
        Me.TabDokumenty.Text = "Dokumenty"
        Me.TabDokumenty.UseVisualStyleBackColor = True
        '
        'PnlListVDokumenty
        '
        Me.PnlListVDokumenty.Controls.Add(Me.ListVDokumenty)
        Me.PnlListVDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListVDokumenty.Location = New System.Drawing.Point(0, 27)
        Me.PnlListVDokumenty.Name = "PnlListVDokumenty"
        Me.PnlListVDokumenty.Size = New System.Drawing.Size(846, 327)
        Me.PnlListVDokumenty.TabIndex = 1
        '
        'ListVDokumenty
        '
        Me.ListVDokumenty.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHDokumentyNazwa, Me.CHDokumentyTyp})
        Me.ListVDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVDokumenty.FullRowSelect = True
        Me.ListVDokumenty.HideSelection = False
        Me.ListVDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.ListVDokumenty.Name = "ListVDokumenty"
        Me.ListVDokumenty.Size = New System.Drawing.Size(846, 327)
        Me.ListVDokumenty.SmallImageList = Me.ImgListDokumenty
        Me.ListVDokumenty.TabIndex = 16
        Me.ListVDokumenty.UseCompatibleStateImageBehavior = False
        Me.ListVDokumenty.View = System.Windows.Forms.View.Details
        '
        'CHDokumentyNazwa
        '
        Me.CHDokumentyNazwa.Text = "Nazwa dokumentu"
        Me.CHDokumentyNazwa.Width = 400
        '
        'CHDokumentyTyp
        '
        Me.CHDokumentyTyp.Text = "Typ"
        Me.CHDokumentyTyp.Width = 80
        '
        'ImgListDokumenty
        '
        Me.ImgListDokumenty.ImageStream = CType(resources.GetObject("ImgListDokumenty.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListDokumenty.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListDokumenty.Images.SetKeyName(0, "")
        '
        'PnlTBarDokumenty
        '
        Me.PnlTBarDokumenty.Controls.Add(Me.TBarDokumenty)
        Me.PnlTBarDokumenty.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBarDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.PnlTBarDokumenty.Name = "PnlTBarDokumenty"
        Me.PnlTBarDokumenty.Size = New System.Drawing.Size(846, 27)
        Me.PnlTBarDokumenty.TabIndex = 0
        '
        'TBarDokumenty
        '
        Me.TBarDokumenty.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarDokumenty.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarDokumentyBtNew, Me.TBarDokumentyBtOpen, Me.TBarDokumentyBtSep01, Me.TBarDokumentyBtDelete})
        Me.TBarDokumenty.Divider = False
        Me.TBarDokumenty.DropDownArrows = True
        Me.TBarDokumenty.ImageList = Me.ImgListTb
        Me.TBarDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.TBarDokumenty.Name = "TBarDokumenty"
        Me.TBarDokumenty.ShowToolTips = True
        Me.TBarDokumenty.Size = New System.Drawing.Size(846, 26)
        Me.TBarDokumenty.TabIndex = 0
        '
        'TBarDokumentyBtNew
        '
        Me.TBarDokumentyBtNew.ImageIndex = 1
        Me.TBarDokumentyBtNew.Name = "TBarDokumentyBtNew"
        Me.TBarDokumentyBtNew.Tag = "NEWDOKUMENT"
        Me.TBarDokumentyBtNew.ToolTipText = "Nowy"
        '
        'TBarDokumentyBtOpen
        '
        Me.TBarDokumentyBtOpen.ImageIndex = 2
        Me.TBarDokumentyBtOpen.Name = "TBarDokumentyBtOpen"
        Me.TBarDokumentyBtOpen.Tag = "OPENDOKUMENT"
        Me.TBarDokumentyBtOpen.ToolTipText = "Otwórz"
        '
        'TBarDokumentyBtSep01
        '
        Me.TBarDokumentyBtSep01.Name = "TBarDokumentyBtSep01"
        Me.TBarDokumentyBtSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarDokumentyBtDelete
        '
        Me.TBarDokumentyBtDelete.ImageIndex = 3
        Me.TBarDokumentyBtDelete.Name = "TBarDokumentyBtDelete"
        Me.TBarDokumentyBtDelete.Tag = "DELETEDOKUMENT"
        Me.TBarDokumentyBtDelete.ToolTipText = "Usuń"
        '
        'frmLokalTech
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(854, 564)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLokalTech"
        Me.Text = "Lokal"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.Tab.ResumeLayout(False)
        Me.TabMierniki.ResumeLayout(False)
        Me.PnlListVMierniki.ResumeLayout(False)
        Me.PnlTBarMierniki.ResumeLayout(False)
        Me.PnlTBarMierniki.PerformLayout()
        Me.TabDokumenty.ResumeLayout(False)
        Me.PnlListVDokumenty.ResumeLayout(False)
        Me.PnlTBarDokumenty.ResumeLayout(False)
        Me.PnlTBarDokumenty.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuMierniki As torlerel.PVContextMenu
    Friend CtxMnuMiernikiNew As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuMiernikiOpen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuMiernikiSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuMiernikiDelete As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblWlasciciel As System.Windows.Forms.Label
    Friend WithEvents TxtWlasciciel As System.Windows.Forms.Label
    Friend WithEvents GBoxLine01 As System.Windows.Forms.GroupBox
    Friend WithEvents LblPlatnik As System.Windows.Forms.Label
    Friend WithEvents TxtIloscIzb As System.Windows.Forms.TextBox
    Friend WithEvents LblIloscIzb As System.Windows.Forms.Label
    Friend WithEvents LblPowierzchniaDod As System.Windows.Forms.Label
    Friend WithEvents TxtPowierzchniaDod As System.Windows.Forms.TextBox
    Friend WithEvents LblUdzial As System.Windows.Forms.Label
    Friend WithEvents TxtIloscOsob As System.Windows.Forms.TextBox
    Friend WithEvents LblIloscOsob As System.Windows.Forms.Label
    Friend WithEvents TxtUdzial As System.Windows.Forms.TextBox
    Friend WithEvents LblPowierzchnia As System.Windows.Forms.Label
    Friend WithEvents TxtPowierzchnia As System.Windows.Forms.TextBox
    Friend WithEvents LblTypLokalu As System.Windows.Forms.Label
    Friend WithEvents CboTypLokalu As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPlatnik As System.Windows.Forms.Label
    Friend WithEvents LblNr As System.Windows.Forms.Label
    Friend WithEvents TxtNrLokalu As System.Windows.Forms.TextBox
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabMierniki As System.Windows.Forms.TabPage
    Friend WithEvents PnlTBarMierniki As System.Windows.Forms.Panel
    Friend WithEvents PnlListVMierniki As System.Windows.Forms.Panel
    Friend WithEvents ListVMierniki As System.Windows.Forms.ListView
    Friend WithEvents CHMiernikiTyp As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHMiernikiNumer As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHMiernikiWskaznik As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHMiernikiStanP As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBarMierniki As System.Windows.Forms.ToolBar
    Friend WithEvents TBarMiernikiNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarMiernikiOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarMiernikiSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarMiernikiDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents CHMiernikDataDo As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabDokumenty As System.Windows.Forms.TabPage
    Friend WithEvents PnlTBarDokumenty As System.Windows.Forms.Panel
    Friend WithEvents TBarDokumenty As System.Windows.Forms.ToolBar
    Friend WithEvents TBarDokumentyBtNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarDokumentyBtOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarDokumentyBtSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarDokumentyBtDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents PnlListVDokumenty As System.Windows.Forms.Panel
    Friend WithEvents ListVDokumenty As System.Windows.Forms.ListView
    Friend WithEvents CHDokumentyNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDokumentyTyp As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListDokumenty As System.Windows.Forms.ImageList
    Friend WithEvents LblPowierzchniaDod2 As System.Windows.Forms.Label
    Friend WithEvents TxtPowierzchniaDod2 As System.Windows.Forms.TextBox
End Class
