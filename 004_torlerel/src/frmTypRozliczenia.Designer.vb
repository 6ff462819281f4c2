<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTypRozliczenia
    Inherits frmBaseDbItem

    'Component overrides dispose to clean up the component list.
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

    Friend WithEvents ImgListTBar As System.Windows.Forms.ImageList
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents TBar As System.Windows.Forms.ToolBar
    Friend WithEvents CHNazwaMiernika As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBarBtNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents RbTypSkladniki As System.Windows.Forms.RadioButton
    Friend WithEvents RbTypMierniki As System.Windows.Forms.RadioButton
    Friend WithEvents ListVMierniki As System.Windows.Forms.ListView
    Friend WithEvents LblTyp As System.Windows.Forms.Label
    Friend WithEvents CboTypDokumentuCzynszowego As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxSkladnikiMierniki As System.Windows.Forms.GroupBox
    Friend WithEvents RbTypPodzielniki As System.Windows.Forms.RadioButton
    Friend WithEvents ChkTypDokumentuVat As System.Windows.Forms.CheckBox
    Friend WithEvents PnlFillOgolne As System.Windows.Forms.Panel
    Friend WithEvents PnlSkladniki As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents TabMPS As System.Windows.Forms.TabControl
    Friend WithEvents TabMierniki As System.Windows.Forms.TabPage
    Friend WithEvents TabSkladniki As System.Windows.Forms.TabPage
    Friend WithEvents ListVSkladniki As System.Windows.Forms.ListView
    Friend WithEvents CHNazwaSkladnika As System.Windows.Forms.ColumnHeader
    Friend WithEvents RbTypAll As System.Windows.Forms.RadioButton
    Friend WithEvents TabDodPozycje As System.Windows.Forms.TabPage
    Friend WithEvents ListVDodPozycje As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabOgolne As System.Windows.Forms.TabPage
    Friend WithEvents TabObInf As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblObInfEnCieplnaKontakty As System.Windows.Forms.Label
    Friend WithEvents ChkObInfEnCieplna As System.Windows.Forms.CheckBox
    Friend WithEvents TxtObInfEnCieplnaKontakty As System.Windows.Forms.TextBox
    Friend WithEvents TxtObInfEnCieplnaProcedury As System.Windows.Forms.TextBox
    Friend WithEvents LblObInfEnCieplnaProcedury As System.Windows.Forms.Label
    Friend WithEvents TxtObInfEnCieplnaWww As System.Windows.Forms.TextBox
    Friend WithEvents LblObInfEnCieplnaWww As System.Windows.Forms.Label
    Friend WithEvents CboTypDokumentuVat As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTypRozliczenia))
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxSkladnikiMierniki = New System.Windows.Forms.GroupBox()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.TabMPS = New System.Windows.Forms.TabControl()
        Me.TabMierniki = New System.Windows.Forms.TabPage()
        Me.ListVMierniki = New System.Windows.Forms.ListView()
        Me.CHNazwaMiernika = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabSkladniki = New System.Windows.Forms.TabPage()
        Me.ListVSkladniki = New System.Windows.Forms.ListView()
        Me.CHNazwaSkladnika = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabDodPozycje = New System.Windows.Forms.TabPage()
        Me.ListVDodPozycje = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PnlTBar = New System.Windows.Forms.Panel()
        Me.TBar = New System.Windows.Forms.ToolBar()
        Me.TBarBtNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarSep02 = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtDelete = New System.Windows.Forms.ToolBarButton()
        Me.RbTypSkladniki = New System.Windows.Forms.RadioButton()
        Me.RbTypMierniki = New System.Windows.Forms.RadioButton()
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.RbTypAll = New System.Windows.Forms.RadioButton()
        Me.CboTypDokumentuVat = New System.Windows.Forms.ComboBox()
        Me.ChkTypDokumentuVat = New System.Windows.Forms.CheckBox()
        Me.RbTypPodzielniki = New System.Windows.Forms.RadioButton()
        Me.CboTypDokumentuCzynszowego = New System.Windows.Forms.ComboBox()
        Me.LblTyp = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PnlFillOgolne = New System.Windows.Forms.Panel()
        Me.PnlSkladniki = New System.Windows.Forms.Panel()
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabOgolne = New System.Windows.Forms.TabPage()
        Me.TabObInf = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkObInfEnCieplna = New System.Windows.Forms.CheckBox()
        Me.LblObInfEnCieplnaKontakty = New System.Windows.Forms.Label()
        Me.TxtObInfEnCieplnaKontakty = New System.Windows.Forms.TextBox()
        Me.TxtObInfEnCieplnaWww = New System.Windows.Forms.TextBox()
        Me.LblObInfEnCieplnaWww = New System.Windows.Forms.Label()
        Me.TxtObInfEnCieplnaProcedury = New System.Windows.Forms.TextBox()
        Me.LblObInfEnCieplnaProcedury = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout
        Me.GBoxSkladnikiMierniki.SuspendLayout
        Me.PnlListV.SuspendLayout
        Me.TabMPS.SuspendLayout
        Me.TabMierniki.SuspendLayout
        Me.TabSkladniki.SuspendLayout
        Me.TabDodPozycje.SuspendLayout
        Me.PnlTBar.SuspendLayout
        Me.GBox.SuspendLayout
        Me.PnlFillOgolne.SuspendLayout
        Me.PnlSkladniki.SuspendLayout
        Me.PnlTop.SuspendLayout
        Me.Tab.SuspendLayout
        Me.TabOgolne.SuspendLayout
        Me.TabObInf.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.SuspendLayout
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(571, 607)
        '
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "")
        Me.ImgListTBar.Images.SetKeyName(1, "")
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'GBoxSkladnikiMierniki
        '
        Me.GBoxSkladnikiMierniki.Controls.Add(Me.PnlListV)
        Me.GBoxSkladnikiMierniki.Controls.Add(Me.PnlTBar)
        Me.GBoxSkladnikiMierniki.Location = New System.Drawing.Point(0, 0)
        Me.GBoxSkladnikiMierniki.Name = "GBoxSkladnikiMierniki"
        Me.GBoxSkladnikiMierniki.Size = New System.Drawing.Size(562, 270)
        Me.GBoxSkladnikiMierniki.TabIndex = 5
        Me.GBoxSkladnikiMierniki.TabStop = false
        Me.GBoxSkladnikiMierniki.Text = "Elementy rozliczenia"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.TabMPS)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 50)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.PnlListV.Size = New System.Drawing.Size(556, 217)
        Me.PnlListV.TabIndex = 3
        '
        'TabMPS
        '
        Me.TabMPS.Controls.Add(Me.TabMierniki)
        Me.TabMPS.Controls.Add(Me.TabSkladniki)
        Me.TabMPS.Controls.Add(Me.TabDodPozycje)
        Me.TabMPS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabMPS.Location = New System.Drawing.Point(8, 0)
        Me.TabMPS.Name = "TabMPS"
        Me.TabMPS.SelectedIndex = 0
        Me.TabMPS.Size = New System.Drawing.Size(540, 217)
        Me.TabMPS.TabIndex = 8
        '
        'TabMierniki
        '
        Me.TabMierniki.Controls.Add(Me.ListVMierniki)
        Me.TabMierniki.Location = New System.Drawing.Point(4, 25)
        Me.TabMierniki.Name = "TabMierniki"
        Me.TabMierniki.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMierniki.Size = New System.Drawing.Size(532, 188)
        Me.TabMierniki.TabIndex = 0
        Me.TabMierniki.Text = "Urządzenia pomiarowe"
        Me.TabMierniki.UseVisualStyleBackColor = true
        '
        'ListVMierniki
        '
        Me.ListVMierniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwaMiernika})
        Me.ListVMierniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVMierniki.HideSelection = false
        Me.ListVMierniki.Location = New System.Drawing.Point(3, 3)
        Me.ListVMierniki.MultiSelect = false
        Me.ListVMierniki.Name = "ListVMierniki"
        Me.ListVMierniki.Size = New System.Drawing.Size(526, 182)
        Me.ListVMierniki.TabIndex = 5
        Me.ListVMierniki.UseCompatibleStateImageBehavior = false
        Me.ListVMierniki.View = System.Windows.Forms.View.Details
        '
        'CHNazwaMiernika
        '
        Me.CHNazwaMiernika.Text = "Nazwa miernika"
        Me.CHNazwaMiernika.Width = 500
        '
        'TabSkladniki
        '
        Me.TabSkladniki.Controls.Add(Me.ListVSkladniki)
        Me.TabSkladniki.Location = New System.Drawing.Point(4, 25)
        Me.TabSkladniki.Name = "TabSkladniki"
        Me.TabSkladniki.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSkladniki.Size = New System.Drawing.Size(532, 188)
        Me.TabSkladniki.TabIndex = 1
        Me.TabSkladniki.Text = "Składniki (podział kosztów)"
        Me.TabSkladniki.UseVisualStyleBackColor = true
        '
        'ListVSkladniki
        '
        Me.ListVSkladniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwaSkladnika})
        Me.ListVSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVSkladniki.HideSelection = false
        Me.ListVSkladniki.Location = New System.Drawing.Point(3, 3)
        Me.ListVSkladniki.MultiSelect = false
        Me.ListVSkladniki.Name = "ListVSkladniki"
        Me.ListVSkladniki.Size = New System.Drawing.Size(526, 182)
        Me.ListVSkladniki.TabIndex = 6
        Me.ListVSkladniki.UseCompatibleStateImageBehavior = false
        Me.ListVSkladniki.View = System.Windows.Forms.View.Details
        '
        'CHNazwaSkladnika
        '
        Me.CHNazwaSkladnika.Text = "Nazwa składnika"
        Me.CHNazwaSkladnika.Width = 500
        '
        'TabDodPozycje
        '
        Me.TabDodPozycje.Controls.Add(Me.ListVDodPozycje)
        Me.TabDodPozycje.Location = New System.Drawing.Point(4, 25)
        Me.TabDodPozycje.Name = "TabDodPozycje"
        Me.TabDodPozycje.Size = New System.Drawing.Size(532, 188)
        Me.TabDodPozycje.TabIndex = 2
        Me.TabDodPozycje.Text = "Dodatkowe opłaty"
        Me.TabDodPozycje.UseVisualStyleBackColor = true
        '
        'ListVDodPozycje
        '
        Me.ListVDodPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListVDodPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVDodPozycje.HideSelection = false
        Me.ListVDodPozycje.Location = New System.Drawing.Point(0, 0)
        Me.ListVDodPozycje.MultiSelect = false
        Me.ListVDodPozycje.Name = "ListVDodPozycje"
        Me.ListVDodPozycje.Size = New System.Drawing.Size(532, 188)
        Me.ListVDodPozycje.TabIndex = 7
        Me.ListVDodPozycje.UseCompatibleStateImageBehavior = false
        Me.ListVDodPozycje.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nazwa składnika"
        Me.ColumnHeader1.Width = 500
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBar)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(3, 18)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.PnlTBar.Size = New System.Drawing.Size(556, 32)
        Me.PnlTBar.TabIndex = 2
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarBtNew, Me.TBarSep02, Me.TBarBtDelete})
        Me.TBar.Divider = false
        Me.TBar.DropDownArrows = true
        Me.TBar.ImageList = Me.ImgListTBar
        Me.TBar.Location = New System.Drawing.Point(10, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = true
        Me.TBar.Size = New System.Drawing.Size(546, 26)
        Me.TBar.TabIndex = 0
        '
        'TBarBtNew
        '
        Me.TBarBtNew.ImageIndex = 0
        Me.TBarBtNew.Name = "TBarBtNew"
        Me.TBarBtNew.Tag = "NEW"
        Me.TBarBtNew.ToolTipText = "Dodaj"
        '
        'TBarSep02
        '
        Me.TBarSep02.Name = "TBarSep02"
        Me.TBarSep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtDelete
        '
        Me.TBarBtDelete.ImageIndex = 1
        Me.TBarBtDelete.Name = "TBarBtDelete"
        Me.TBarBtDelete.Tag = "DELETE"
        Me.TBarBtDelete.ToolTipText = "Usuń"
        '
        'RbTypSkladniki
        '
        Me.RbTypSkladniki.Location = New System.Drawing.Point(367, 74)
        Me.RbTypSkladniki.Name = "RbTypSkladniki"
        Me.RbTypSkladniki.Size = New System.Drawing.Size(192, 28)
        Me.RbTypSkladniki.TabIndex = 3
        Me.RbTypSkladniki.Text = "Rozliczenie składników"
        '
        'RbTypMierniki
        '
        Me.RbTypMierniki.Location = New System.Drawing.Point(19, 74)
        Me.RbTypMierniki.Name = "RbTypMierniki"
        Me.RbTypMierniki.Size = New System.Drawing.Size(160, 28)
        Me.RbTypMierniki.TabIndex = 1
        Me.RbTypMierniki.Text = "Odczyt mierników"
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.RbTypAll)
        Me.GBox.Controls.Add(Me.CboTypDokumentuVat)
        Me.GBox.Controls.Add(Me.ChkTypDokumentuVat)
        Me.GBox.Controls.Add(Me.RbTypPodzielniki)
        Me.GBox.Controls.Add(Me.CboTypDokumentuCzynszowego)
        Me.GBox.Controls.Add(Me.LblTyp)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.RbTypMierniki)
        Me.GBox.Controls.Add(Me.RbTypSkladniki)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(557, 302)
        Me.GBox.TabIndex = 3
        Me.GBox.TabStop = false
        '
        'RbTypAll
        '
        Me.RbTypAll.Location = New System.Drawing.Point(19, 118)
        Me.RbTypAll.Name = "RbTypAll"
        Me.RbTypAll.Size = New System.Drawing.Size(192, 28)
        Me.RbTypAll.TabIndex = 4
        Me.RbTypAll.Text = "Rozliczenie zbiorcze"
        '
        'CboTypDokumentuVat
        '
        Me.CboTypDokumentuVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypDokumentuVat.Location = New System.Drawing.Point(19, 251)
        Me.CboTypDokumentuVat.Name = "CboTypDokumentuVat"
        Me.CboTypDokumentuVat.Size = New System.Drawing.Size(522, 24)
        Me.CboTypDokumentuVat.TabIndex = 7
        '
        'ChkTypDokumentuVat
        '
        Me.ChkTypDokumentuVat.Location = New System.Drawing.Point(19, 225)
        Me.ChkTypDokumentuVat.Name = "ChkTypDokumentuVat"
        Me.ChkTypDokumentuVat.Size = New System.Drawing.Size(442, 26)
        Me.ChkTypDokumentuVat.TabIndex = 6
        Me.ChkTypDokumentuVat.Text = "Dla płatników vat generuj dokumenty innego typu"
        Me.ChkTypDokumentuVat.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'RbTypPodzielniki
        '
        Me.RbTypPodzielniki.Location = New System.Drawing.Point(185, 74)
        Me.RbTypPodzielniki.Name = "RbTypPodzielniki"
        Me.RbTypPodzielniki.Size = New System.Drawing.Size(176, 28)
        Me.RbTypPodzielniki.TabIndex = 2
        Me.RbTypPodzielniki.Text = "Odczyt podzielników"
        '
        'CboTypDokumentuCzynszowego
        '
        Me.CboTypDokumentuCzynszowego.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypDokumentuCzynszowego.Location = New System.Drawing.Point(19, 188)
        Me.CboTypDokumentuCzynszowego.Name = "CboTypDokumentuCzynszowego"
        Me.CboTypDokumentuCzynszowego.Size = New System.Drawing.Size(522, 24)
        Me.CboTypDokumentuCzynszowego.TabIndex = 5
        '
        'LblTyp
        '
        Me.LblTyp.Location = New System.Drawing.Point(19, 164)
        Me.LblTyp.Name = "LblTyp"
        Me.LblTyp.Size = New System.Drawing.Size(403, 20)
        Me.LblTyp.TabIndex = 25
        Me.LblTyp.Text = "Rodzaj dokumentu przy generowaniu dokumentów czynszowych"
        Me.LblTyp.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(19, 23)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(87, 14)
        Me.LblNazwa.TabIndex = 20
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(19, 42)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(522, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'PnlFillOgolne
        '
        Me.PnlFillOgolne.Controls.Add(Me.PnlSkladniki)
        Me.PnlFillOgolne.Controls.Add(Me.PnlTop)
        Me.PnlFillOgolne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFillOgolne.Location = New System.Drawing.Point(3, 3)
        Me.PnlFillOgolne.Name = "PnlFillOgolne"
        Me.PnlFillOgolne.Size = New System.Drawing.Size(557, 572)
        Me.PnlFillOgolne.TabIndex = 6
        '
        'PnlSkladniki
        '
        Me.PnlSkladniki.Controls.Add(Me.GBoxSkladnikiMierniki)
        Me.PnlSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlSkladniki.Location = New System.Drawing.Point(0, 302)
        Me.PnlSkladniki.Name = "PnlSkladniki"
        Me.PnlSkladniki.Size = New System.Drawing.Size(557, 270)
        Me.PnlSkladniki.TabIndex = 1
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBox)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(557, 302)
        Me.PnlTop.TabIndex = 0
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabOgolne)
        Me.Tab.Controls.Add(Me.TabObInf)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(571, 607)
        Me.Tab.TabIndex = 7
        '
        'TabOgolne
        '
        Me.TabOgolne.Controls.Add(Me.PnlFillOgolne)
        Me.TabOgolne.Location = New System.Drawing.Point(4, 25)
        Me.TabOgolne.Name = "TabOgolne"
        Me.TabOgolne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOgolne.Size = New System.Drawing.Size(563, 578)
        Me.TabOgolne.TabIndex = 0
        Me.TabOgolne.Text = "Ogólne"
        Me.TabOgolne.UseVisualStyleBackColor = true
        '
        'TabObInf
        '
        Me.TabObInf.Controls.Add(Me.GroupBox1)
        Me.TabObInf.Location = New System.Drawing.Point(4, 25)
        Me.TabObInf.Name = "TabObInf"
        Me.TabObInf.Padding = New System.Windows.Forms.Padding(3)
        Me.TabObInf.Size = New System.Drawing.Size(563, 578)
        Me.TabObInf.TabIndex = 1
        Me.TabObInf.Text = "Obowiązek informacyjny"
        Me.TabObInf.UseVisualStyleBackColor = true
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtObInfEnCieplnaProcedury)
        Me.GroupBox1.Controls.Add(Me.LblObInfEnCieplnaProcedury)
        Me.GroupBox1.Controls.Add(Me.TxtObInfEnCieplnaWww)
        Me.GroupBox1.Controls.Add(Me.LblObInfEnCieplnaWww)
        Me.GroupBox1.Controls.Add(Me.TxtObInfEnCieplnaKontakty)
        Me.GroupBox1.Controls.Add(Me.LblObInfEnCieplnaKontakty)
        Me.GroupBox1.Controls.Add(Me.ChkObInfEnCieplna)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(557, 572)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = false
        '
        'ChkObInfEnCieplna
        '
        Me.ChkObInfEnCieplna.AutoSize = true
        Me.ChkObInfEnCieplna.Location = New System.Drawing.Point(6, 21)
        Me.ChkObInfEnCieplna.Name = "ChkObInfEnCieplna"
        Me.ChkObInfEnCieplna.Size = New System.Drawing.Size(309, 21)
        Me.ChkObInfEnCieplna.TabIndex = 40
        Me.ChkObInfEnCieplna.Text = "Obowiązek informacyjny dot. energii cieplnej"
        Me.ChkObInfEnCieplna.UseVisualStyleBackColor = true
        '
        'LblObInfEnCieplnaKontakty
        '
        Me.LblObInfEnCieplnaKontakty.AutoSize = true
        Me.LblObInfEnCieplnaKontakty.Location = New System.Drawing.Point(6, 55)
        Me.LblObInfEnCieplnaKontakty.Name = "LblObInfEnCieplnaKontakty"
        Me.LblObInfEnCieplnaKontakty.Size = New System.Drawing.Size(532, 17)
        Me.LblObInfEnCieplnaKontakty.TabIndex = 41
        Me.LblObInfEnCieplnaKontakty.Text = "Informacje kontaktowe do organizacji zrzeszających lokatorów bud. wielolokalowyc"& _ 
    "h"
        '
        'TxtObInfEnCieplnaKontakty
        '
        Me.TxtObInfEnCieplnaKontakty.AcceptsReturn = true
        Me.TxtObInfEnCieplnaKontakty.AcceptsTab = true
        Me.TxtObInfEnCieplnaKontakty.Location = New System.Drawing.Point(6, 76)
        Me.TxtObInfEnCieplnaKontakty.MaxLength = 500
        Me.TxtObInfEnCieplnaKontakty.Multiline = true
        Me.TxtObInfEnCieplnaKontakty.Name = "TxtObInfEnCieplnaKontakty"
        Me.TxtObInfEnCieplnaKontakty.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtObInfEnCieplnaKontakty.Size = New System.Drawing.Size(545, 130)
        Me.TxtObInfEnCieplnaKontakty.TabIndex = 42
        '
        'TxtObInfEnCieplnaWww
        '
        Me.TxtObInfEnCieplnaWww.AcceptsReturn = true
        Me.TxtObInfEnCieplnaWww.AcceptsTab = true
        Me.TxtObInfEnCieplnaWww.Location = New System.Drawing.Point(6, 244)
        Me.TxtObInfEnCieplnaWww.MaxLength = 500
        Me.TxtObInfEnCieplnaWww.Multiline = true
        Me.TxtObInfEnCieplnaWww.Name = "TxtObInfEnCieplnaWww"
        Me.TxtObInfEnCieplnaWww.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtObInfEnCieplnaWww.Size = New System.Drawing.Size(545, 133)
        Me.TxtObInfEnCieplnaWww.TabIndex = 44
        '
        'LblObInfEnCieplnaWww
        '
        Me.LblObInfEnCieplnaWww.AutoSize = true
        Me.LblObInfEnCieplnaWww.Location = New System.Drawing.Point(6, 223)
        Me.LblObInfEnCieplnaWww.Name = "LblObInfEnCieplnaWww"
        Me.LblObInfEnCieplnaWww.Size = New System.Drawing.Size(530, 17)
        Me.LblObInfEnCieplnaWww.TabIndex = 43
        Me.LblObInfEnCieplnaWww.Text = "Informacje dotyczące stron internetowych dot. poprawy efektywności energetycznej"
        '
        'TxtObInfEnCieplnaProcedury
        '
        Me.TxtObInfEnCieplnaProcedury.AcceptsReturn = true
        Me.TxtObInfEnCieplnaProcedury.AcceptsTab = true
        Me.TxtObInfEnCieplnaProcedury.Location = New System.Drawing.Point(6, 417)
        Me.TxtObInfEnCieplnaProcedury.MaxLength = 500
        Me.TxtObInfEnCieplnaProcedury.Multiline = true
        Me.TxtObInfEnCieplnaProcedury.Name = "TxtObInfEnCieplnaProcedury"
        Me.TxtObInfEnCieplnaProcedury.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtObInfEnCieplnaProcedury.Size = New System.Drawing.Size(545, 149)
        Me.TxtObInfEnCieplnaProcedury.TabIndex = 46
        '
        'LblObInfEnCieplnaProcedury
        '
        Me.LblObInfEnCieplnaProcedury.AutoSize = true
        Me.LblObInfEnCieplnaProcedury.Location = New System.Drawing.Point(6, 396)
        Me.LblObInfEnCieplnaProcedury.Name = "LblObInfEnCieplnaProcedury"
        Me.LblObInfEnCieplnaProcedury.Size = New System.Drawing.Size(410, 17)
        Me.LblObInfEnCieplnaProcedury.TabIndex = 45
        Me.LblObInfEnCieplnaProcedury.Text = "Informacje dot. procedur składania skarg i rozstrzygania sporów"
        '
        'frmTypRozliczenia
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(571, 644)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmTypRozliczenia"
        Me.Text = "Definicja typu rozliczenia"
        Me.PanelFill.ResumeLayout(false)
        Me.GBoxSkladnikiMierniki.ResumeLayout(false)
        Me.PnlListV.ResumeLayout(false)
        Me.TabMPS.ResumeLayout(false)
        Me.TabMierniki.ResumeLayout(false)
        Me.TabSkladniki.ResumeLayout(false)
        Me.TabDodPozycje.ResumeLayout(false)
        Me.PnlTBar.ResumeLayout(false)
        Me.PnlTBar.PerformLayout
        Me.GBox.ResumeLayout(false)
        Me.GBox.PerformLayout
        Me.PnlFillOgolne.ResumeLayout(false)
        Me.PnlSkladniki.ResumeLayout(false)
        Me.PnlTop.ResumeLayout(false)
        Me.Tab.ResumeLayout(false)
        Me.TabOgolne.ResumeLayout(false)
        Me.TabObInf.ResumeLayout(false)
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.ResumeLayout(false)

End Sub

End Class
