<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPozycjaRaportuKs
    Inherits frmBaseItem

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows. 
    'Nie należy ich modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPozycjaRaportuKs))
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.TxtOpisDod = New System.Windows.Forms.Label()
        Me.BtOpisDod = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtForeColor = New System.Windows.Forms.Button()
        Me.BtBackColor = New System.Windows.Forms.Button()
        Me.ChkNewSection = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboFormatKwoty = New System.Windows.Forms.ComboBox()
        Me.CboSymboleFormuly = New System.Windows.Forms.ComboBox()
        Me.TxtSymbole = New System.Windows.Forms.Label()
        Me.LblFormula = New System.Windows.Forms.Label()
        Me.TxtFormula = New System.Windows.Forms.TextBox()
        Me.LblSymbol = New System.Windows.Forms.Label()
        Me.TxtSymbol = New System.Windows.Forms.TextBox()
        Me.LblMnoznik = New System.Windows.Forms.Label()
        Me.TxtMnoznik = New System.Windows.Forms.TextBox()
        Me.ChkUkryj = New System.Windows.Forms.CheckBox()
        Me.ChkNewPage = New System.Windows.Forms.CheckBox()
        Me.CboTypSumowania = New System.Windows.Forms.ComboBox()
        Me.LblTypSumowania = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.ImgTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTabs = New System.Windows.Forms.Panel()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.PnlTab = New System.Windows.Forms.Panel()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabListVKontaKwoty = New System.Windows.Forms.TabPage()
        Me.PnlListVKontaKwoty = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHNrKonta = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHNazwaKonta = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHKwota = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GHMnoznik = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PnlTBarKontaKwoty = New System.Windows.Forms.Panel()
        Me.TBar = New System.Windows.Forms.ToolBar()
        Me.TBarBtNewKonto = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtNewKonta = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtNewSubKontaNr = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtKontaChk = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtSep01 = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtDelete = New System.Windows.Forms.ToolBarButton()
        Me.TabListVRejestry = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ListVRejestry = New System.Windows.Forms.ListView()
        Me.ListVRejestryCHNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PnlRejestryRb = New System.Windows.Forms.Panel()
        Me.TBarRejestry = New System.Windows.Forms.ToolBar()
        Me.TBarRejestryNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarRejestrySep01 = New System.Windows.Forms.ToolBarButton()
        Me.TBarRejestryDelete = New System.Windows.Forms.ToolBarButton()
        Me.RbRejestryExclude = New System.Windows.Forms.RadioButton()
        Me.RbRejestryInclude = New System.Windows.Forms.RadioButton()
        Me.RbRejestryAll = New System.Windows.Forms.RadioButton()
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.PnlTabs.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.PnlTab.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabListVKontaKwoty.SuspendLayout()
        Me.PnlListVKontaKwoty.SuspendLayout()
        Me.PnlTBarKontaKwoty.SuspendLayout()
        Me.TabListVRejestry.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PnlRejestryRb.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlTabs)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(1040, 628)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(1040, 189)
        Me.PnlTop.TabIndex = 1
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.TxtOpisDod)
        Me.GBoxTop.Controls.Add(Me.BtOpisDod)
        Me.GBoxTop.Controls.Add(Me.Label2)
        Me.GBoxTop.Controls.Add(Me.BtForeColor)
        Me.GBoxTop.Controls.Add(Me.BtBackColor)
        Me.GBoxTop.Controls.Add(Me.ChkNewSection)
        Me.GBoxTop.Controls.Add(Me.Label1)
        Me.GBoxTop.Controls.Add(Me.CboFormatKwoty)
        Me.GBoxTop.Controls.Add(Me.CboSymboleFormuly)
        Me.GBoxTop.Controls.Add(Me.TxtSymbole)
        Me.GBoxTop.Controls.Add(Me.LblFormula)
        Me.GBoxTop.Controls.Add(Me.TxtFormula)
        Me.GBoxTop.Controls.Add(Me.LblSymbol)
        Me.GBoxTop.Controls.Add(Me.TxtSymbol)
        Me.GBoxTop.Controls.Add(Me.LblMnoznik)
        Me.GBoxTop.Controls.Add(Me.TxtMnoznik)
        Me.GBoxTop.Controls.Add(Me.ChkUkryj)
        Me.GBoxTop.Controls.Add(Me.ChkNewPage)
        Me.GBoxTop.Controls.Add(Me.CboTypSumowania)
        Me.GBoxTop.Controls.Add(Me.LblTypSumowania)
        Me.GBoxTop.Controls.Add(Me.LblNazwa)
        Me.GBoxTop.Controls.Add(Me.TxtNazwa)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(1040, 189)
        Me.GBoxTop.TabIndex = 3
        Me.GBoxTop.TabStop = False
        '
        'TxtOpisDod
        '
        Me.TxtOpisDod.BackColor = System.Drawing.SystemColors.Window
        Me.TxtOpisDod.Location = New System.Drawing.Point(347, 91)
        Me.TxtOpisDod.Name = "TxtOpisDod"
        Me.TxtOpisDod.Size = New System.Drawing.Size(386, 23)
        Me.TxtOpisDod.TabIndex = 36
        '
        'BtOpisDod
        '
        Me.BtOpisDod.Image = My.Resources.Resources.Open16
        Me.BtOpisDod.Location = New System.Drawing.Point(739, 89)
        Me.BtOpisDod.Name = "BtOpisDod"
        Me.BtOpisDod.Size = New System.Drawing.Size(25, 25)
        Me.BtOpisDod.TabIndex = 37
        Me.BtOpisDod.Tag = "OPENOPISDOD"
        Me.BtOpisDod.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(347, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Dodatkowy opis"
        '
        'BtForeColor
        '
        Me.BtForeColor.Location = New System.Drawing.Point(788, 120)
        Me.BtForeColor.Name = "BtForeColor"
        Me.BtForeColor.Size = New System.Drawing.Size(200, 25)
        Me.BtForeColor.TabIndex = 35
        Me.BtForeColor.Tag = "FORECOLOR"
        Me.BtForeColor.Text = "Kolor tekstu"
        Me.BtForeColor.UseVisualStyleBackColor = True
        '
        'BtBackColor
        '
        Me.BtBackColor.Location = New System.Drawing.Point(788, 149)
        Me.BtBackColor.Name = "BtBackColor"
        Me.BtBackColor.Size = New System.Drawing.Size(200, 25)
        Me.BtBackColor.TabIndex = 34
        Me.BtBackColor.Tag = "BACKCOLOR"
        Me.BtBackColor.Text = "Kolor tła"
        Me.BtBackColor.UseVisualStyleBackColor = True
        '
        'ChkNewSection
        '
        Me.ChkNewSection.AutoSize = True
        Me.ChkNewSection.Location = New System.Drawing.Point(788, 64)
        Me.ChkNewSection.Name = "ChkNewSection"
        Me.ChkNewSection.Size = New System.Drawing.Size(149, 20)
        Me.ChkNewSection.TabIndex = 32
        Me.ChkNewSection.Text = "Zacznij nową sekcję"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(250, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 16)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Zaokrąglenie"
        '
        'CboFormatKwoty
        '
        Me.CboFormatKwoty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFormatKwoty.FormattingEnabled = True
        Me.CboFormatKwoty.Location = New System.Drawing.Point(253, 90)
        Me.CboFormatKwoty.Name = "CboFormatKwoty"
        Me.CboFormatKwoty.Size = New System.Drawing.Size(88, 24)
        Me.CboFormatKwoty.TabIndex = 4
        '
        'CboSymboleFormuly
        '
        Me.CboSymboleFormuly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSymboleFormuly.Location = New System.Drawing.Point(14, 150)
        Me.CboSymboleFormuly.Name = "CboSymboleFormuly"
        Me.CboSymboleFormuly.Size = New System.Drawing.Size(125, 24)
        Me.CboSymboleFormuly.TabIndex = 6
        '
        'TxtSymbole
        '
        Me.TxtSymbole.AutoSize = True
        Me.TxtSymbole.Location = New System.Drawing.Point(14, 128)
        Me.TxtSymbole.Name = "TxtSymbole"
        Me.TxtSymbole.Size = New System.Drawing.Size(115, 16)
        Me.TxtSymbole.TabIndex = 29
        Me.TxtSymbole.Text = "Wstaw do formuły"
        '
        'LblFormula
        '
        Me.LblFormula.AutoSize = True
        Me.LblFormula.Location = New System.Drawing.Point(143, 127)
        Me.LblFormula.Name = "LblFormula"
        Me.LblFormula.Size = New System.Drawing.Size(59, 16)
        Me.LblFormula.TabIndex = 28
        Me.LblFormula.Text = "Formuła"
        Me.LblFormula.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtFormula
        '
        Me.TxtFormula.Location = New System.Drawing.Point(145, 150)
        Me.TxtFormula.MaxLength = 200
        Me.TxtFormula.Name = "TxtFormula"
        Me.TxtFormula.Size = New System.Drawing.Size(619, 22)
        Me.TxtFormula.TabIndex = 7
        '
        'LblSymbol
        '
        Me.LblSymbol.AutoSize = True
        Me.LblSymbol.Location = New System.Drawing.Point(14, 15)
        Me.LblSymbol.Name = "LblSymbol"
        Me.LblSymbol.Size = New System.Drawing.Size(98, 16)
        Me.LblSymbol.TabIndex = 26
        Me.LblSymbol.Text = "Symbol pozycji"
        '
        'TxtSymbol
        '
        Me.TxtSymbol.Location = New System.Drawing.Point(14, 35)
        Me.TxtSymbol.MaxLength = 50
        Me.TxtSymbol.Name = "TxtSymbol"
        Me.TxtSymbol.Size = New System.Drawing.Size(125, 22)
        Me.TxtSymbol.TabIndex = 0
        '
        'LblMnoznik
        '
        Me.LblMnoznik.AutoSize = True
        Me.LblMnoznik.Location = New System.Drawing.Point(142, 68)
        Me.LblMnoznik.Name = "LblMnoznik"
        Me.LblMnoznik.Size = New System.Drawing.Size(56, 16)
        Me.LblMnoznik.TabIndex = 24
        Me.LblMnoznik.Text = "Mnożnik"
        '
        'TxtMnoznik
        '
        Me.TxtMnoznik.Location = New System.Drawing.Point(145, 90)
        Me.TxtMnoznik.MaxLength = 10
        Me.TxtMnoznik.Name = "TxtMnoznik"
        Me.TxtMnoznik.Size = New System.Drawing.Size(102, 22)
        Me.TxtMnoznik.TabIndex = 3
        Me.TxtMnoznik.Text = "1,00"
        Me.TxtMnoznik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkUkryj
        '
        Me.ChkUkryj.AutoSize = True
        Me.ChkUkryj.Location = New System.Drawing.Point(788, 93)
        Me.ChkUkryj.Name = "ChkUkryj"
        Me.ChkUkryj.Size = New System.Drawing.Size(130, 20)
        Me.ChkUkryj.TabIndex = 5
        Me.ChkUkryj.Text = "Ukryj na wydruku"
        '
        'ChkNewPage
        '
        Me.ChkNewPage.AutoSize = True
        Me.ChkNewPage.Location = New System.Drawing.Point(788, 37)
        Me.ChkNewPage.Name = "ChkNewPage"
        Me.ChkNewPage.Size = New System.Drawing.Size(167, 20)
        Me.ChkNewPage.TabIndex = 4
        Me.ChkNewPage.Text = "Zacznij od nowej strony"
        '
        'CboTypSumowania
        '
        Me.CboTypSumowania.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypSumowania.Location = New System.Drawing.Point(14, 90)
        Me.CboTypSumowania.Name = "CboTypSumowania"
        Me.CboTypSumowania.Size = New System.Drawing.Size(125, 24)
        Me.CboTypSumowania.TabIndex = 2
        '
        'LblTypSumowania
        '
        Me.LblTypSumowania.AutoSize = True
        Me.LblTypSumowania.Location = New System.Drawing.Point(14, 68)
        Me.LblTypSumowania.Name = "LblTypSumowania"
        Me.LblTypSumowania.Size = New System.Drawing.Size(122, 16)
        Me.LblTypSumowania.TabIndex = 2
        Me.LblTypSumowania.Text = "Sumowanie pozycji"
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(142, 15)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(39, 16)
        Me.LblNazwa.TabIndex = 1
        Me.LblNazwa.Text = "Tytuł"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(145, 35)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(619, 22)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'ImgTBar
        '
        Me.ImgTBar.ImageStream = CType(resources.GetObject("ImgTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgTBar.Images.SetKeyName(0, "")
        Me.ImgTBar.Images.SetKeyName(1, "")
        Me.ImgTBar.Images.SetKeyName(2, "")
        Me.ImgTBar.Images.SetKeyName(3, "")
        Me.ImgTBar.Images.SetKeyName(4, "NewView16.ico")
        Me.ImgTBar.Images.SetKeyName(5, "OpenChk16.ico")
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'PnlTabs
        '
        Me.PnlTabs.Controls.Add(Me.PnlFill)
        Me.PnlTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlTabs.Location = New System.Drawing.Point(0, 189)
        Me.PnlTabs.Name = "PnlTabs"
        Me.PnlTabs.Size = New System.Drawing.Size(1040, 439)
        Me.PnlTabs.TabIndex = 2
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.PnlTab)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(1040, 439)
        Me.PnlFill.TabIndex = 3
        '
        'PnlTab
        '
        Me.PnlTab.Controls.Add(Me.Tab)
        Me.PnlTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlTab.Location = New System.Drawing.Point(0, 0)
        Me.PnlTab.Name = "PnlTab"
        Me.PnlTab.Size = New System.Drawing.Size(1040, 439)
        Me.PnlTab.TabIndex = 1
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabListVKontaKwoty)
        Me.Tab.Controls.Add(Me.TabListVRejestry)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(1040, 439)
        Me.Tab.TabIndex = 1
        '
        'TabListVKontaKwoty
        '
        Me.TabListVKontaKwoty.Controls.Add(Me.PnlListVKontaKwoty)
        Me.TabListVKontaKwoty.Controls.Add(Me.PnlTBarKontaKwoty)
        Me.TabListVKontaKwoty.Location = New System.Drawing.Point(4, 25)
        Me.TabListVKontaKwoty.Name = "TabListVKontaKwoty"
        Me.TabListVKontaKwoty.Padding = New System.Windows.Forms.Padding(3)
        Me.TabListVKontaKwoty.Size = New System.Drawing.Size(1032, 410)
        Me.TabListVKontaKwoty.TabIndex = 0
        Me.TabListVKontaKwoty.Text = "Konta / kwoty"
        Me.TabListVKontaKwoty.UseVisualStyleBackColor = True
        '
        'PnlListVKontaKwoty
        '
        Me.PnlListVKontaKwoty.Controls.Add(Me.ListV)
        Me.PnlListVKontaKwoty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListVKontaKwoty.Location = New System.Drawing.Point(3, 33)
        Me.PnlListVKontaKwoty.Name = "PnlListVKontaKwoty"
        Me.PnlListVKontaKwoty.Size = New System.Drawing.Size(1026, 374)
        Me.PnlListVKontaKwoty.TabIndex = 2
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNrKonta, Me.CHNazwaKonta, Me.CHKwota, Me.GHMnoznik})
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(0, 0)
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(1026, 374)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 0
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHNrKonta
        '
        Me.CHNrKonta.Text = "Nr konta"
        Me.CHNrKonta.Width = 120
        '
        'CHNazwaKonta
        '
        Me.CHNazwaKonta.Text = "Nazwa konta"
        Me.CHNazwaKonta.Width = 300
        '
        'CHKwota
        '
        Me.CHKwota.Text = "Kwota"
        Me.CHKwota.Width = 120
        '
        'GHMnoznik
        '
        Me.GHMnoznik.Text = "Mnożnik"
        Me.GHMnoznik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GHMnoznik.Width = 80
        '
        'PnlTBarKontaKwoty
        '
        Me.PnlTBarKontaKwoty.Controls.Add(Me.TBar)
        Me.PnlTBarKontaKwoty.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBarKontaKwoty.Location = New System.Drawing.Point(3, 3)
        Me.PnlTBarKontaKwoty.Name = "PnlTBarKontaKwoty"
        Me.PnlTBarKontaKwoty.Size = New System.Drawing.Size(1026, 30)
        Me.PnlTBarKontaKwoty.TabIndex = 1
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.AutoSize = False
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarBtNewKonto, Me.TBarBtNewKonta, Me.TBarBtNewSubKontaNr, Me.TBarBtKontaChk, Me.TBarBtOpen, Me.TBarBtSep01, Me.TBarBtDelete})
        Me.TBar.DropDownArrows = True
        Me.TBar.ImageList = Me.ImgTBar
        Me.TBar.Location = New System.Drawing.Point(0, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = True
        Me.TBar.Size = New System.Drawing.Size(1026, 24)
        Me.TBar.TabIndex = 0
        '
        'TBarBtNewKonto
        '
        Me.TBarBtNewKonto.ImageIndex = 0
        Me.TBarBtNewKonto.Name = "TBarBtNewKonto"
        Me.TBarBtNewKonto.Tag = "NEWKONTO"
        Me.TBarBtNewKonto.ToolTipText = "Dodaj konto"
        '
        'TBarBtNewKonta
        '
        Me.TBarBtNewKonta.ImageIndex = 1
        Me.TBarBtNewKonta.Name = "TBarBtNewKonta"
        Me.TBarBtNewKonta.Tag = "NEWKONTA"
        Me.TBarBtNewKonta.ToolTipText = "Dodaj subkonta"
        '
        'TBarBtNewSubKontaNr
        '
        Me.TBarBtNewSubKontaNr.ImageIndex = 4
        Me.TBarBtNewSubKontaNr.Name = "TBarBtNewSubKontaNr"
        Me.TBarBtNewSubKontaNr.Tag = "NEWSUBKONTANR"
        Me.TBarBtNewSubKontaNr.ToolTipText = "Dodaj jednakowe analityki"
        '
        'TBarBtKontaChk
        '
        Me.TBarBtKontaChk.ImageIndex = 5
        Me.TBarBtKontaChk.Name = "TBarBtKontaChk"
        Me.TBarBtKontaChk.Tag = "KONTACHK"
        Me.TBarBtKontaChk.ToolTipText = "Przypisz wiele kont"
        Me.TBarBtKontaChk.Visible = False
        '
        'TBarBtOpen
        '
        Me.TBarBtOpen.ImageIndex = 2
        Me.TBarBtOpen.Name = "TBarBtOpen"
        Me.TBarBtOpen.Tag = "OPEN"
        Me.TBarBtOpen.ToolTipText = "Edycja"
        '
        'TBarBtSep01
        '
        Me.TBarBtSep01.Name = "TBarBtSep01"
        Me.TBarBtSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtDelete
        '
        Me.TBarBtDelete.ImageIndex = 3
        Me.TBarBtDelete.Name = "TBarBtDelete"
        Me.TBarBtDelete.Tag = "DELETE"
        Me.TBarBtDelete.ToolTipText = "Usuń"
        '
        'TabListVRejestry
        '
        Me.TabListVRejestry.Controls.Add(Me.Panel1)
        Me.TabListVRejestry.Controls.Add(Me.PnlRejestryRb)
        Me.TabListVRejestry.Location = New System.Drawing.Point(4, 25)
        Me.TabListVRejestry.Name = "TabListVRejestry"
        Me.TabListVRejestry.Padding = New System.Windows.Forms.Padding(3)
        Me.TabListVRejestry.Size = New System.Drawing.Size(1032, 410)
        Me.TabListVRejestry.TabIndex = 1
        Me.TabListVRejestry.Text = "Uwzględniaj zapisy z rejestrów"
        Me.TabListVRejestry.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ListVRejestry)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1026, 375)
        Me.Panel1.TabIndex = 1
        '
        'ListVRejestry
        '
        Me.ListVRejestry.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ListVRejestryCHNazwa})
        Me.ListVRejestry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVRejestry.HideSelection = False
        Me.ListVRejestry.Location = New System.Drawing.Point(0, 0)
        Me.ListVRejestry.Name = "ListVRejestry"
        Me.ListVRejestry.Size = New System.Drawing.Size(1026, 375)
        Me.ListVRejestry.SmallImageList = Me.ImgListV
        Me.ListVRejestry.TabIndex = 0
        Me.ListVRejestry.UseCompatibleStateImageBehavior = False
        Me.ListVRejestry.View = System.Windows.Forms.View.Details
        '
        'ListVRejestryCHNazwa
        '
        Me.ListVRejestryCHNazwa.Text = "Nazwa rejestru"
        Me.ListVRejestryCHNazwa.Width = 450
        '
        'PnlRejestryRb
        '
        Me.PnlRejestryRb.Controls.Add(Me.TBarRejestry)
        Me.PnlRejestryRb.Controls.Add(Me.RbRejestryExclude)
        Me.PnlRejestryRb.Controls.Add(Me.RbRejestryInclude)
        Me.PnlRejestryRb.Controls.Add(Me.RbRejestryAll)
        Me.PnlRejestryRb.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlRejestryRb.Location = New System.Drawing.Point(3, 3)
        Me.PnlRejestryRb.Name = "PnlRejestryRb"
        Me.PnlRejestryRb.Size = New System.Drawing.Size(1026, 29)
        Me.PnlRejestryRb.TabIndex = 0
        '
        'TBarRejestry
        '
        Me.TBarRejestry.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarRejestry.AutoSize = False
        Me.TBarRejestry.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarRejestryNew, Me.TBarRejestrySep01, Me.TBarRejestryDelete})
        Me.TBarRejestry.Dock = System.Windows.Forms.DockStyle.None
        Me.TBarRejestry.DropDownArrows = True
        Me.TBarRejestry.ImageList = Me.ImgTBar
        Me.TBarRejestry.Location = New System.Drawing.Point(3, 2)
        Me.TBarRejestry.Name = "TBarRejestry"
        Me.TBarRejestry.ShowToolTips = True
        Me.TBarRejestry.Size = New System.Drawing.Size(90, 26)
        Me.TBarRejestry.TabIndex = 3
        '
        'TBarRejestryNew
        '
        Me.TBarRejestryNew.ImageIndex = 0
        Me.TBarRejestryNew.Name = "TBarRejestryNew"
        Me.TBarRejestryNew.Tag = "NEWREJESTR"
        Me.TBarRejestryNew.ToolTipText = "Dodaj rejestr do listy"
        '
        'TBarRejestrySep01
        '
        Me.TBarRejestrySep01.Name = "TBarRejestrySep01"
        Me.TBarRejestrySep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarRejestryDelete
        '
        Me.TBarRejestryDelete.ImageIndex = 3
        Me.TBarRejestryDelete.Name = "TBarRejestryDelete"
        Me.TBarRejestryDelete.Tag = "DELETEREJESTR"
        Me.TBarRejestryDelete.ToolTipText = "Usuń z listy"
        '
        'RbRejestryExclude
        '
        Me.RbRejestryExclude.AutoSize = True
        Me.RbRejestryExclude.Location = New System.Drawing.Point(411, 3)
        Me.RbRejestryExclude.Name = "RbRejestryExclude"
        Me.RbRejestryExclude.Size = New System.Drawing.Size(167, 20)
        Me.RbRejestryExclude.TabIndex = 2
        Me.RbRejestryExclude.TabStop = True
        Me.RbRejestryExclude.Text = "Pomiń wybrane rejestry"
        Me.RbRejestryExclude.UseVisualStyleBackColor = True
        '
        'RbRejestryInclude
        '
        Me.RbRejestryInclude.AutoSize = True
        Me.RbRejestryInclude.Location = New System.Drawing.Point(236, 3)
        Me.RbRejestryInclude.Name = "RbRejestryInclude"
        Me.RbRejestryInclude.Size = New System.Drawing.Size(129, 20)
        Me.RbRejestryInclude.TabIndex = 1
        Me.RbRejestryInclude.TabStop = True
        Me.RbRejestryInclude.Text = "Tylko wybranych"
        Me.RbRejestryInclude.UseVisualStyleBackColor = True
        '
        'RbRejestryAll
        '
        Me.RbRejestryAll.AutoSize = True
        Me.RbRejestryAll.Location = New System.Drawing.Point(99, 3)
        Me.RbRejestryAll.Name = "RbRejestryAll"
        Me.RbRejestryAll.Size = New System.Drawing.Size(95, 20)
        Me.RbRejestryAll.TabIndex = 0
        Me.RbRejestryAll.TabStop = True
        Me.RbRejestryAll.Text = "Wszystkich"
        Me.RbRejestryAll.UseVisualStyleBackColor = True
        '
        'frmPozycjaRaportuKs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(1040, 665)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPozycjaRaportuKs"
        Me.Text = "Pozycja raportu"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.PnlTabs.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.PnlTab.ResumeLayout(False)
        Me.Tab.ResumeLayout(False)
        Me.TabListVKontaKwoty.ResumeLayout(False)
        Me.PnlListVKontaKwoty.ResumeLayout(False)
        Me.PnlTBarKontaKwoty.ResumeLayout(False)
        Me.TabListVRejestry.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PnlRejestryRb.ResumeLayout(False)
        Me.PnlRejestryRb.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents ImgTBar As System.Windows.Forms.ImageList
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents PnlTabs As System.Windows.Forms.Panel
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents PnlTab As System.Windows.Forms.Panel
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents TBar As System.Windows.Forms.ToolBar
    Friend WithEvents CHNrKonta As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKwota As System.Windows.Forms.ColumnHeader
    Friend WithEvents GHMnoznik As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBarBtNewKonto As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtNewKonta As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents LblTypSumowania As System.Windows.Forms.Label
    Friend WithEvents CboTypSumowania As System.Windows.Forms.ComboBox
    Friend WithEvents ChkNewPage As System.Windows.Forms.CheckBox
    Friend WithEvents LblMnoznik As System.Windows.Forms.Label
    Friend WithEvents TxtMnoznik As System.Windows.Forms.TextBox
    Friend WithEvents LblFormula As System.Windows.Forms.Label
    Friend WithEvents TxtFormula As System.Windows.Forms.TextBox
    Friend WithEvents LblSymbol As System.Windows.Forms.Label
    Friend WithEvents TxtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents CboSymboleFormuly As System.Windows.Forms.ComboBox
    Friend WithEvents TxtSymbole As System.Windows.Forms.Label
    Friend WithEvents TBarBtNewSubKontaNr As System.Windows.Forms.ToolBarButton
    Friend WithEvents CHNazwaKonta As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBarBtKontaChk As System.Windows.Forms.ToolBarButton
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabListVKontaKwoty As System.Windows.Forms.TabPage
    Friend WithEvents TabListVRejestry As System.Windows.Forms.TabPage
    Friend WithEvents PnlRejestryRb As System.Windows.Forms.Panel
    Friend WithEvents RbRejestryExclude As System.Windows.Forms.RadioButton
    Friend WithEvents RbRejestryInclude As System.Windows.Forms.RadioButton
    Friend WithEvents RbRejestryAll As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListVRejestry As System.Windows.Forms.ListView
    Friend WithEvents ListVRejestryCHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlListVKontaKwoty As System.Windows.Forms.Panel
    Friend WithEvents PnlTBarKontaKwoty As System.Windows.Forms.Panel
    Friend WithEvents TBarRejestry As System.Windows.Forms.ToolBar
    Friend WithEvents TBarRejestryNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarRejestrySep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarRejestryDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CboFormatKwoty As System.Windows.Forms.ComboBox
    Friend WithEvents ChkNewSection As System.Windows.Forms.CheckBox
    Friend WithEvents BtBackColor As System.Windows.Forms.Button
    Friend WithEvents BtForeColor As System.Windows.Forms.Button
    Friend WithEvents TxtOpisDod As System.Windows.Forms.Label
    Friend WithEvents BtOpisDod As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ChkUkryj As System.Windows.Forms.CheckBox
End Class
