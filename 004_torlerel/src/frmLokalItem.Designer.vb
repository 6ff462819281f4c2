<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLokalItem
    Inherits torlerel.frmBaseItem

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

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblTypLokalu As System.Windows.Forms.Label
    Friend WithEvents CboTypLokalu As System.Windows.Forms.ComboBox
    Friend WithEvents LblNr As System.Windows.Forms.Label
    Friend WithEvents GBoxLine01 As System.Windows.Forms.GroupBox
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabSkladniki As System.Windows.Forms.TabPage
    Friend WithEvents TabMierniki As System.Windows.Forms.TabPage
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents TBarSkladniki As System.Windows.Forms.ToolBar
    Friend CtxNewSkladnikSkladnik As PVContextMenu.CMenuItem
    Friend CtxNewSkladnikZestaw As PVContextMenu.CMenuItem
    Friend WithEvents TBarSkladnikiNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSkladnikiOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSkladnikiDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSkladnikiSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents CboZestawSkladnikow As System.Windows.Forms.ComboBox
    Friend WithEvents LblWrBrutto As System.Windows.Forms.Label
    Friend WithEvents TxtWrBrutto As System.Windows.Forms.Label
    Friend WithEvents ListVSkladniki As System.Windows.Forms.ListView
    Friend WithEvents CHSkladnikNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikIlosc As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikJm As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikCena As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikWrNetto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikWrBrutto As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBarMierniki As System.Windows.Forms.ToolBar
    Friend WithEvents TBarMiernikiNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarMiernikiOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarMiernikiSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarMiernikiDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents ListVMierniki As System.Windows.Forms.ListView
    Friend WithEvents CHMiernikiTyp As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHMiernikiNumer As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHMiernikiAkt As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHMiernikiWskaznik As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHMiernikiStanP As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblWlasciciel As System.Windows.Forms.Label
    Friend WithEvents TxtWlasciciel As System.Windows.Forms.Label
    Friend WithEvents BtPlatnik As System.Windows.Forms.Button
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
    Friend WithEvents TxtPlatnik As System.Windows.Forms.Label
    Friend WithEvents TxtNrLokalu As System.Windows.Forms.TextBox
    Friend WithEvents CtxNewSkladnik As PVContextMenu
    Friend WithEvents CtxMnuSkladniki As PVContextMenu
    Friend CtxMnuSkladnikiNewSkladnik As PVContextMenu.CMenuItem
    Friend CtxMnuSkladnikiNewZestaw As PVContextMenu.CMenuItem
    Friend CtxMnuSkladnikiSep01 As PVContextMenu.CMenuItem
    Friend CtxMnuSkladnikiDelete As PVContextMenu.CMenuItem
    Friend WithEvents CtxMnuMierniki As PVContextMenu
    Friend CtxMnuMiernikiNew As PVContextMenu.CMenuItem
    Friend CtxMnuMiernikiOpen As PVContextMenu.CMenuItem
    Friend CtxMnuMiernikiSep01 As PVContextMenu.CMenuItem
    Friend CtxMnuMiernikiDelete As PVContextMenu.CMenuItem
    Friend CtxMnuSkladnikiOpen As PVContextMenu.CMenuItem
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLokalItem))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.LblWlasciciel = New System.Windows.Forms.Label
        Me.TxtWlasciciel = New System.Windows.Forms.Label
        Me.BtPlatnik = New System.Windows.Forms.Button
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
        Me.Tab = New System.Windows.Forms.TabControl
        Me.TabSkladniki = New System.Windows.Forms.TabPage
        Me.ListVSkladniki = New System.Windows.Forms.ListView
        Me.CHSkladnikNazwa = New System.Windows.Forms.ColumnHeader
        Me.CHSkladnikIlosc = New System.Windows.Forms.ColumnHeader
        Me.CHSkladnikJm = New System.Windows.Forms.ColumnHeader
        Me.CHSkladnikCena = New System.Windows.Forms.ColumnHeader
        Me.CHSkladnikVat = New System.Windows.Forms.ColumnHeader
        Me.CHSkladnikWrNetto = New System.Windows.Forms.ColumnHeader
        Me.CHSkladnikWrBrutto = New System.Windows.Forms.ColumnHeader
        Me.CtxMnuSkladniki = New PVContextMenu
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuSkladnikiNewSkladnik = New PVContextMenu.CMenuItem
        Me.CtxMnuSkladnikiNewZestaw = New PVContextMenu.CMenuItem
        Me.CtxMnuSkladnikiOpen = New PVContextMenu.CMenuItem
        Me.CtxMnuSkladnikiSep01 = New PVContextMenu.CMenuItem
        Me.CtxMnuSkladnikiDelete = New PVContextMenu.CMenuItem
        Me.CboZestawSkladnikow = New System.Windows.Forms.ComboBox
        Me.LblWrBrutto = New System.Windows.Forms.Label
        Me.TxtWrBrutto = New System.Windows.Forms.Label
        Me.TBarSkladniki = New System.Windows.Forms.ToolBar
        Me.TBarSkladnikiNew = New System.Windows.Forms.ToolBarButton
        Me.CtxNewSkladnik = New PVContextMenu
        Me.CtxNewSkladnikSkladnik = New PVContextMenu.CMenuItem
        Me.CtxNewSkladnikZestaw = New PVContextMenu.CMenuItem
        Me.TBarSkladnikiOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarSkladnikiSep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarSkladnikiDelete = New System.Windows.Forms.ToolBarButton
        Me.TabMierniki = New System.Windows.Forms.TabPage
        Me.ListVMierniki = New System.Windows.Forms.ListView
        Me.CHMiernikiTyp = New System.Windows.Forms.ColumnHeader
        Me.CHMiernikiNumer = New System.Windows.Forms.ColumnHeader
        Me.CHMiernikiAkt = New System.Windows.Forms.ColumnHeader
        Me.CHMiernikiWskaznik = New System.Windows.Forms.ColumnHeader
        Me.CHMiernikiStanP = New System.Windows.Forms.ColumnHeader
        Me.CtxMnuMierniki = New PVContextMenu
        Me.CtxMnuMiernikiNew = New PVContextMenu.CMenuItem
        Me.CtxMnuMiernikiOpen = New PVContextMenu.CMenuItem
        Me.CtxMnuMiernikiSep01 = New PVContextMenu.CMenuItem
        Me.CtxMnuMiernikiDelete = New PVContextMenu.CMenuItem
        Me.TBarMierniki = New System.Windows.Forms.ToolBar
        Me.TBarMiernikiNew = New System.Windows.Forms.ToolBarButton
        Me.TBarMiernikiOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarMiernikiSep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarMiernikiDelete = New System.Windows.Forms.ToolBarButton
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabSkladniki.SuspendLayout()
        Me.TabMierniki.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(780, 487)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblWlasciciel)
        Me.GBox.Controls.Add(Me.TxtWlasciciel)
        Me.GBox.Controls.Add(Me.BtPlatnik)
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
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(780, 148)
        Me.GBox.TabIndex = 110
        Me.GBox.TabStop = False
        '
        'LblWlasciciel
        '
        Me.LblWlasciciel.Location = New System.Drawing.Point(418, 78)
        Me.LblWlasciciel.Name = "LblWlasciciel"
        Me.LblWlasciciel.Size = New System.Drawing.Size(254, 14)
        Me.LblWlasciciel.TabIndex = 40
        Me.LblWlasciciel.Text = "Właściciel"
        '
        'TxtWlasciciel
        '
        Me.TxtWlasciciel.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWlasciciel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtWlasciciel.Location = New System.Drawing.Point(418, 97)
        Me.TxtWlasciciel.Name = "TxtWlasciciel"
        Me.TxtWlasciciel.Size = New System.Drawing.Size(340, 23)
        Me.TxtWlasciciel.TabIndex = 9
        Me.TxtWlasciciel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtPlatnik
        '
        Me.BtPlatnik.Location = New System.Drawing.Point(710, 42)
        Me.BtPlatnik.Name = "BtPlatnik"
        Me.BtPlatnik.Size = New System.Drawing.Size(53, 23)
        Me.BtPlatnik.TabIndex = 8
        Me.BtPlatnik.Text = "Zmień"
        '
        'GBoxLine01
        '
        Me.GBoxLine01.Location = New System.Drawing.Point(403, 9)
        Me.GBoxLine01.Name = "GBoxLine01"
        Me.GBoxLine01.Size = New System.Drawing.Size(1, 116)
        Me.GBoxLine01.TabIndex = 37
        Me.GBoxLine01.TabStop = False
        '
        'LblPlatnik
        '
        Me.LblPlatnik.Location = New System.Drawing.Point(418, 23)
        Me.LblPlatnik.Name = "LblPlatnik"
        Me.LblPlatnik.Size = New System.Drawing.Size(254, 14)
        Me.LblPlatnik.TabIndex = 36
        Me.LblPlatnik.Text = "Płatnik"
        '
        'TxtIloscIzb
        '
        Me.TxtIloscIzb.Location = New System.Drawing.Point(302, 97)
        Me.TxtIloscIzb.MaxLength = 10
        Me.TxtIloscIzb.Name = "TxtIloscIzb"
        Me.TxtIloscIzb.Size = New System.Drawing.Size(87, 22)
        Me.TxtIloscIzb.TabIndex = 6
        Me.TxtIloscIzb.Tag = ""
        Me.TxtIloscIzb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblIloscIzb
        '
        Me.LblIloscIzb.Location = New System.Drawing.Point(302, 78)
        Me.LblIloscIzb.Name = "LblIloscIzb"
        Me.LblIloscIzb.Size = New System.Drawing.Size(87, 14)
        Me.LblIloscIzb.TabIndex = 34
        Me.LblIloscIzb.Text = "Ilość izb"
        Me.LblIloscIzb.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblPowierzchniaDod
        '
        Me.LblPowierzchniaDod.Location = New System.Drawing.Point(110, 78)
        Me.LblPowierzchniaDod.Name = "LblPowierzchniaDod"
        Me.LblPowierzchniaDod.Size = New System.Drawing.Size(87, 14)
        Me.LblPowierzchniaDod.TabIndex = 33
        Me.LblPowierzchniaDod.Text = "Pow. dod."
        Me.LblPowierzchniaDod.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtPowierzchniaDod
        '
        Me.TxtPowierzchniaDod.Location = New System.Drawing.Point(110, 97)
        Me.TxtPowierzchniaDod.MaxLength = 10
        Me.TxtPowierzchniaDod.Name = "TxtPowierzchniaDod"
        Me.TxtPowierzchniaDod.Size = New System.Drawing.Size(87, 22)
        Me.TxtPowierzchniaDod.TabIndex = 4
        Me.TxtPowierzchniaDod.Tag = ""
        Me.TxtPowierzchniaDod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblUdzial
        '
        Me.LblUdzial.Location = New System.Drawing.Point(302, 23)
        Me.LblUdzial.Name = "LblUdzial"
        Me.LblUdzial.Size = New System.Drawing.Size(87, 14)
        Me.LblUdzial.TabIndex = 31
        Me.LblUdzial.Text = "Udział [%]"
        Me.LblUdzial.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtIloscOsob
        '
        Me.TxtIloscOsob.Location = New System.Drawing.Point(206, 97)
        Me.TxtIloscOsob.MaxLength = 10
        Me.TxtIloscOsob.Name = "TxtIloscOsob"
        Me.TxtIloscOsob.Size = New System.Drawing.Size(87, 22)
        Me.TxtIloscOsob.TabIndex = 5
        Me.TxtIloscOsob.Tag = ""
        Me.TxtIloscOsob.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblIloscOsob
        '
        Me.LblIloscOsob.Location = New System.Drawing.Point(206, 78)
        Me.LblIloscOsob.Name = "LblIloscOsob"
        Me.LblIloscOsob.Size = New System.Drawing.Size(87, 14)
        Me.LblIloscOsob.TabIndex = 29
        Me.LblIloscOsob.Text = "Ilość osób"
        Me.LblIloscOsob.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtUdzial
        '
        Me.TxtUdzial.Location = New System.Drawing.Point(302, 42)
        Me.TxtUdzial.MaxLength = 10
        Me.TxtUdzial.Name = "TxtUdzial"
        Me.TxtUdzial.Size = New System.Drawing.Size(87, 22)
        Me.TxtUdzial.TabIndex = 2
        Me.TxtUdzial.Tag = ""
        Me.TxtUdzial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblPowierzchnia
        '
        Me.LblPowierzchnia.Location = New System.Drawing.Point(14, 78)
        Me.LblPowierzchnia.Name = "LblPowierzchnia"
        Me.LblPowierzchnia.Size = New System.Drawing.Size(87, 14)
        Me.LblPowierzchnia.TabIndex = 27
        Me.LblPowierzchnia.Text = "Powierzchnia"
        Me.LblPowierzchnia.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtPowierzchnia
        '
        Me.TxtPowierzchnia.Location = New System.Drawing.Point(14, 97)
        Me.TxtPowierzchnia.MaxLength = 10
        Me.TxtPowierzchnia.Name = "TxtPowierzchnia"
        Me.TxtPowierzchnia.Size = New System.Drawing.Size(87, 22)
        Me.TxtPowierzchnia.TabIndex = 3
        Me.TxtPowierzchnia.Tag = ""
        Me.TxtPowierzchnia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblTypLokalu
        '
        Me.LblTypLokalu.Location = New System.Drawing.Point(14, 23)
        Me.LblTypLokalu.Name = "LblTypLokalu"
        Me.LblTypLokalu.Size = New System.Drawing.Size(120, 14)
        Me.LblTypLokalu.TabIndex = 25
        Me.LblTypLokalu.Text = "Typ lokalu"
        '
        'CboTypLokalu
        '
        Me.CboTypLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypLokalu.Location = New System.Drawing.Point(14, 42)
        Me.CboTypLokalu.Name = "CboTypLokalu"
        Me.CboTypLokalu.Size = New System.Drawing.Size(183, 24)
        Me.CboTypLokalu.TabIndex = 0
        Me.CboTypLokalu.Tag = "DEFAULT"
        '
        'TxtPlatnik
        '
        Me.TxtPlatnik.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPlatnik.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtPlatnik.Location = New System.Drawing.Point(418, 42)
        Me.TxtPlatnik.Name = "TxtPlatnik"
        Me.TxtPlatnik.Size = New System.Drawing.Size(288, 23)
        Me.TxtPlatnik.TabIndex = 7
        Me.TxtPlatnik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNr
        '
        Me.LblNr.Location = New System.Drawing.Point(206, 23)
        Me.LblNr.Name = "LblNr"
        Me.LblNr.Size = New System.Drawing.Size(77, 14)
        Me.LblNr.TabIndex = 23
        Me.LblNr.Text = "Nr"
        '
        'TxtNrLokalu
        '
        Me.TxtNrLokalu.Location = New System.Drawing.Point(206, 42)
        Me.TxtNrLokalu.MaxLength = 10
        Me.TxtNrLokalu.Name = "TxtNrLokalu"
        Me.TxtNrLokalu.Size = New System.Drawing.Size(87, 22)
        Me.TxtNrLokalu.TabIndex = 1
        Me.TxtNrLokalu.Tag = ""
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabSkladniki)
        Me.Tab.Controls.Add(Me.TabMierniki)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 148)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(780, 339)
        Me.Tab.TabIndex = 11
        '
        'TabSkladniki
        '
        Me.TabSkladniki.Controls.Add(Me.ListVSkladniki)
        Me.TabSkladniki.Controls.Add(Me.CboZestawSkladnikow)
        Me.TabSkladniki.Controls.Add(Me.LblWrBrutto)
        Me.TabSkladniki.Controls.Add(Me.TxtWrBrutto)
        Me.TabSkladniki.Controls.Add(Me.TBarSkladniki)
        Me.TabSkladniki.Location = New System.Drawing.Point(4, 25)
        Me.TabSkladniki.Name = "TabSkladniki"
        Me.TabSkladniki.Size = New System.Drawing.Size(772, 310)
        Me.TabSkladniki.TabIndex = 0
        Me.TabSkladniki.Tag = "SKLADNIKI"
        Me.TabSkladniki.Text = "Składniki opłat"
        '
        'ListVSkladniki
        '
        Me.ListVSkladniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHSkladnikNazwa, Me.CHSkladnikIlosc, Me.CHSkladnikJm, Me.CHSkladnikCena, Me.CHSkladnikVat, Me.CHSkladnikWrNetto, Me.CHSkladnikWrBrutto})
        Me.ListVSkladniki.ContextMenu = Me.CtxMnuSkladniki
        Me.ListVSkladniki.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListVSkladniki.FullRowSelect = True
        Me.ListVSkladniki.Location = New System.Drawing.Point(0, 84)
        Me.ListVSkladniki.Name = "ListVSkladniki"
        Me.ListVSkladniki.Size = New System.Drawing.Size(772, 226)
        Me.ListVSkladniki.TabIndex = 13
        Me.ListVSkladniki.UseCompatibleStateImageBehavior = False
        Me.ListVSkladniki.View = System.Windows.Forms.View.Details
        '
        'CHSkladnikNazwa
        '
        Me.CHSkladnikNazwa.Text = "Nazwa składnika"
        Me.CHSkladnikNazwa.Width = 200
        '
        'CHSkladnikIlosc
        '
        Me.CHSkladnikIlosc.Text = "Ilość"
        Me.CHSkladnikIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CHSkladnikJm
        '
        Me.CHSkladnikJm.Text = "J.m."
        Me.CHSkladnikJm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CHSkladnikCena
        '
        Me.CHSkladnikCena.Text = "Cena netto"
        Me.CHSkladnikCena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CHSkladnikVat
        '
        Me.CHSkladnikVat.Text = "St. vat"
        Me.CHSkladnikVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CHSkladnikWrNetto
        '
        Me.CHSkladnikWrNetto.Text = "Wart. netto"
        Me.CHSkladnikWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHSkladnikWrNetto.Width = 80
        '
        'CHSkladnikWrBrutto
        '
        Me.CHSkladnikWrBrutto.Text = "Wart. brutto"
        Me.CHSkladnikWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHSkladnikWrBrutto.Width = 80
        '
        'CtxMnuSkladniki
        '
        Me.CtxMnuSkladniki.ImageList = Me.ImgListTb
        Me.CtxMnuSkladniki.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuSkladnikiNewSkladnik, Me.CtxMnuSkladnikiNewZestaw, Me.CtxMnuSkladnikiOpen, Me.CtxMnuSkladnikiSep01, Me.CtxMnuSkladnikiDelete})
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
        'CtxMnuSkladnikiNewSkladnik
        '
        Me.CtxMnuSkladnikiNewSkladnik.ImageIndex = 0
        Me.CtxMnuSkladnikiNewSkladnik.Index = 0
        Me.CtxMnuSkladnikiNewSkladnik.OwnerDraw = True
        Me.CtxMnuSkladnikiNewSkladnik.Tag = "NEWSKLADNIK"
        Me.CtxMnuSkladnikiNewSkladnik.Text = "dodaj nowy składnik"
        '
        'CtxMnuSkladnikiNewZestaw
        '
        Me.CtxMnuSkladnikiNewZestaw.ImageIndex = 1
        Me.CtxMnuSkladnikiNewZestaw.Index = 1
        Me.CtxMnuSkladnikiNewZestaw.OwnerDraw = True
        Me.CtxMnuSkladnikiNewZestaw.Tag = "NEWZESTAW"
        Me.CtxMnuSkladnikiNewZestaw.Text = "Dodaj zestaw składników"
        '
        'CtxMnuSkladnikiOpen
        '
        Me.CtxMnuSkladnikiOpen.ImageIndex = 2
        Me.CtxMnuSkladnikiOpen.Index = 2
        Me.CtxMnuSkladnikiOpen.OwnerDraw = True
        Me.CtxMnuSkladnikiOpen.Tag = "OPENSKLADNIK"
        Me.CtxMnuSkladnikiOpen.Text = "Edycja"
        '
        'CtxMnuSkladnikiSep01
        '
        Me.CtxMnuSkladnikiSep01.Index = 3
        Me.CtxMnuSkladnikiSep01.Tag = ""
        Me.CtxMnuSkladnikiSep01.Text = "-"
        '
        'CtxMnuSkladnikiDelete
        '
        Me.CtxMnuSkladnikiDelete.ImageIndex = 3
        Me.CtxMnuSkladnikiDelete.Index = 4
        Me.CtxMnuSkladnikiDelete.OwnerDraw = True
        Me.CtxMnuSkladnikiDelete.Tag = "DELETESKLADNIK"
        Me.CtxMnuSkladnikiDelete.Text = "Usuń"
        '
        'CboZestawSkladnikow
        '
        Me.CboZestawSkladnikow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZestawSkladnikow.Location = New System.Drawing.Point(154, 9)
        Me.CboZestawSkladnikow.Name = "CboZestawSkladnikow"
        Me.CboZestawSkladnikow.Size = New System.Drawing.Size(254, 24)
        Me.CboZestawSkladnikow.TabIndex = 12
        '
        'LblWrBrutto
        '
        Me.LblWrBrutto.Location = New System.Drawing.Point(494, 14)
        Me.LblWrBrutto.Name = "LblWrBrutto"
        Me.LblWrBrutto.Size = New System.Drawing.Size(120, 14)
        Me.LblWrBrutto.TabIndex = 7
        Me.LblWrBrutto.Text = "Wartość brutto:"
        Me.LblWrBrutto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWrBrutto
        '
        Me.TxtWrBrutto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWrBrutto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtWrBrutto.Location = New System.Drawing.Point(619, 9)
        Me.TxtWrBrutto.Name = "TxtWrBrutto"
        Me.TxtWrBrutto.Size = New System.Drawing.Size(120, 23)
        Me.TxtWrBrutto.TabIndex = 6
        Me.TxtWrBrutto.Text = "0,00"
        Me.TxtWrBrutto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBarSkladniki
        '
        Me.TBarSkladniki.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarSkladniki.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarSkladnikiNew, Me.TBarSkladnikiOpen, Me.TBarSkladnikiSep01, Me.TBarSkladnikiDelete})
        Me.TBarSkladniki.Divider = False
        Me.TBarSkladniki.Dock = System.Windows.Forms.DockStyle.None
        Me.TBarSkladniki.DropDownArrows = True
        Me.TBarSkladniki.ImageList = Me.ImgListTb
        Me.TBarSkladniki.Location = New System.Drawing.Point(0, 9)
        Me.TBarSkladniki.Name = "TBarSkladniki"
        Me.TBarSkladniki.ShowToolTips = True
        Me.TBarSkladniki.Size = New System.Drawing.Size(115, 26)
        Me.TBarSkladniki.TabIndex = 0
        '
        'TBarSkladnikiNew
        '
        Me.TBarSkladnikiNew.DropDownMenu = Me.CtxNewSkladnik
        Me.TBarSkladnikiNew.ImageIndex = 0
        Me.TBarSkladnikiNew.Name = "TBarSkladnikiNew"
        Me.TBarSkladnikiNew.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.TBarSkladnikiNew.Tag = "NEWSKLADNIK"
        Me.TBarSkladnikiNew.ToolTipText = "Dodaj składnik"
        '
        'CtxNewSkladnik
        '
        Me.CtxNewSkladnik.ImageList = Me.ImgListTb
        Me.CtxNewSkladnik.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxNewSkladnikSkladnik, Me.CtxNewSkladnikZestaw})
        '
        'CtxNewSkladnikSkladnik
        '
        Me.CtxNewSkladnikSkladnik.ImageIndex = 0
        Me.CtxNewSkladnikSkladnik.Index = 0
        Me.CtxNewSkladnikSkladnik.OwnerDraw = True
        Me.CtxNewSkladnikSkladnik.Tag = "NEWSKLADNIK"
        Me.CtxNewSkladnikSkladnik.Text = "Dodaj składnik"
        '
        'CtxNewSkladnikZestaw
        '
        Me.CtxNewSkladnikZestaw.ImageIndex = 1
        Me.CtxNewSkladnikZestaw.Index = 1
        Me.CtxNewSkladnikZestaw.OwnerDraw = True
        Me.CtxNewSkladnikZestaw.Tag = "NEWZESTAW"
        Me.CtxNewSkladnikZestaw.Text = "Dodaj zestaw składników"
        '
        'TBarSkladnikiOpen
        '
        Me.TBarSkladnikiOpen.ImageIndex = 2
        Me.TBarSkladnikiOpen.Name = "TBarSkladnikiOpen"
        Me.TBarSkladnikiOpen.Tag = "OPENSKLADNIK"
        Me.TBarSkladnikiOpen.ToolTipText = "Edycja"
        '
        'TBarSkladnikiSep01
        '
        Me.TBarSkladnikiSep01.Name = "TBarSkladnikiSep01"
        Me.TBarSkladnikiSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarSkladnikiDelete
        '
        Me.TBarSkladnikiDelete.ImageIndex = 3
        Me.TBarSkladnikiDelete.Name = "TBarSkladnikiDelete"
        Me.TBarSkladnikiDelete.Tag = "DELETESKLADNIK"
        Me.TBarSkladnikiDelete.ToolTipText = "Usuń"
        '
        'TabMierniki
        '
        Me.TabMierniki.Controls.Add(Me.ListVMierniki)
        Me.TabMierniki.Controls.Add(Me.TBarMierniki)
        Me.TabMierniki.Location = New System.Drawing.Point(4, 25)
        Me.TabMierniki.Name = "TabMierniki"
        Me.TabMierniki.Size = New System.Drawing.Size(767, 306)
        Me.TabMierniki.TabIndex = 1
        Me.TabMierniki.Tag = "MIERNIKI"
        Me.TabMierniki.Text = "Mierniki"
        Me.TabMierniki.Visible = False
        '
        'ListVMierniki
        '
        Me.ListVMierniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHMiernikiTyp, Me.CHMiernikiNumer, Me.CHMiernikiAkt, Me.CHMiernikiWskaznik, Me.CHMiernikiStanP})
        Me.ListVMierniki.ContextMenu = Me.CtxMnuMierniki
        Me.ListVMierniki.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListVMierniki.FullRowSelect = True
        Me.ListVMierniki.Location = New System.Drawing.Point(0, 80)
        Me.ListVMierniki.Name = "ListVMierniki"
        Me.ListVMierniki.Size = New System.Drawing.Size(767, 226)
        Me.ListVMierniki.TabIndex = 14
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
        'CHMiernikiAkt
        '
        Me.CHMiernikiAkt.Text = "Aktywny"
        Me.CHMiernikiAkt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.CtxMnuMiernikiOpen.Index = 1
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
        'TBarMierniki
        '
        Me.TBarMierniki.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarMierniki.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarMiernikiNew, Me.TBarMiernikiOpen, Me.TBarMiernikiSep01, Me.TBarMiernikiDelete})
        Me.TBarMierniki.Divider = False
        Me.TBarMierniki.Dock = System.Windows.Forms.DockStyle.None
        Me.TBarMierniki.DropDownArrows = True
        Me.TBarMierniki.ImageList = Me.ImgListTb
        Me.TBarMierniki.Location = New System.Drawing.Point(0, 9)
        Me.TBarMierniki.Name = "TBarMierniki"
        Me.TBarMierniki.ShowToolTips = True
        Me.TBarMierniki.Size = New System.Drawing.Size(115, 26)
        Me.TBarMierniki.TabIndex = 1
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
        'frmLokalItem
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(780, 487)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLokalItem"
        Me.Text = "Lokal"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.TabSkladniki.ResumeLayout(False)
        Me.TabSkladniki.PerformLayout()
        Me.TabMierniki.ResumeLayout(False)
        Me.TabMierniki.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
