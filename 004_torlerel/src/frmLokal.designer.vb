<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLokal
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

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblWlasciciel As System.Windows.Forms.Label
    Friend WithEvents TxtWlasciciel As System.Windows.Forms.Label
    Friend WithEvents BtPlatnik As System.Windows.Forms.Button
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
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents CtxNewSkladnik As torlerel.PVContextMenu
    Friend CtxNewSkladnikSkladnik As torlerel.PVContextMenu.CMenuItem
    Friend CtxNewSkladnikZestaw As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents CtxMnuSkladniki As torlerel.PVContextMenu
    Friend CtxMnuSkladnikiOpen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSkladnikiSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSkladnikiDelete As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents CtxMnuMierniki As torlerel.PVContextMenu
    Friend CtxMnuMiernikiNew As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuMiernikiOpen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuMiernikiSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuMiernikiDelete As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabSkladniki As System.Windows.Forms.TabPage
    Friend WithEvents ListVSkladniki As System.Windows.Forms.ListView
    Friend WithEvents CboZestawSkladnikow As System.Windows.Forms.ComboBox
    Friend WithEvents TBarSkladniki As System.Windows.Forms.ToolBar
    Friend WithEvents TabMierniki As System.Windows.Forms.TabPage
    Friend WithEvents ListVMierniki As System.Windows.Forms.ListView
    Friend WithEvents TBarMierniki As System.Windows.Forms.ToolBar
    Friend WithEvents CHSkladnikNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikIlosc As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikJm As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikCena As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikWrNetto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHSkladnikWrBrutto As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBarSkladnikiNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSkladnikiOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSkladnikiSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSkladnikiDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents CHMiernikiTyp As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHMiernikiNumer As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHMiernikiWskaznik As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHMiernikiStanP As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBarMiernikiNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarMiernikiOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarMiernikiSep01 As System.Windows.Forms.ToolBarButton
    Friend CtxMnuSkladnikiNew As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents TBarMiernikiDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents LblWrBrutto As System.Windows.Forms.Label
    Friend WithEvents TxtWrBrutto As System.Windows.Forms.Label
    Friend WithEvents CboTypDokumentuCzynszowego As System.Windows.Forms.ComboBox
    Friend WithEvents LblTypDokumentuCzynszowego As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents CHMiernikDataDo As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblCecha As System.Windows.Forms.Label
    Friend WithEvents CboCecha As System.Windows.Forms.ComboBox
    Friend WithEvents TabInfo As System.Windows.Forms.TabPage
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents LblPowierzchniaDod2 As System.Windows.Forms.Label
    Friend WithEvents TxtPowierzchniaDod2 As System.Windows.Forms.TextBox
    Friend WithEvents ChkNaliczajOplaty As System.Windows.Forms.CheckBox
    Friend WithEvents CHSkladnikTypDokumentu As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlTabSkladnikiFill As System.Windows.Forms.Panel
    Friend WithEvents PnlTabSkladnikiTop As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtPoziom As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblNrKw As System.Windows.Forms.Label
    Friend WithEvents TxtNrKw As System.Windows.Forms.TextBox
    Friend WithEvents CboStatusLokalu As System.Windows.Forms.ComboBox
    Friend WithEvents LblStatusLokalu As System.Windows.Forms.Label
    Friend WithEvents TabOsoby As System.Windows.Forms.TabPage
    Friend WithEvents PnlOsobyListV As System.Windows.Forms.Panel
    Friend WithEvents PnlOsobyToolBar As System.Windows.Forms.Panel
    Friend WithEvents TBarOsoby As System.Windows.Forms.ToolBar
    Friend WithEvents TBarOsobyNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarOsobyOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarOsobySep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarOsobyDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents CtxMnuOsoby As torlerel.PVContextMenu
    Friend CtxMnuOsobyNew As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuOsobyOpen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuOsobySep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuOsobyDelete As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents ListVOsoby As System.Windows.Forms.ListView
    Friend WithEvents CHOsobyRodzaj As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHOsobyNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHOsobyUlica As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHOsobyTelefon As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBarOsobySep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents CHOsobyUdzial As System.Windows.Forms.ColumnHeader
    Friend WithEvents DtDataKw As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblDataKw As System.Windows.Forms.Label
    Friend WithEvents CHMiernikWspWyrownawczy As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtKodBramy As System.Windows.Forms.TextBox
    Friend WithEvents TxtKodDomofonu As System.Windows.Forms.TextBox
    Friend WithEvents LblSort As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLokal))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblDataKw = New System.Windows.Forms.Label()
        Me.DtDataKw = New System.Windows.Forms.DateTimePicker()
        Me.CboStatusLokalu = New System.Windows.Forms.ComboBox()
        Me.LblStatusLokalu = New System.Windows.Forms.Label()
        Me.LblNrKw = New System.Windows.Forms.Label()
        Me.TxtNrKw = New System.Windows.Forms.TextBox()
        Me.TxtPoziom = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblPowierzchniaDod2 = New System.Windows.Forms.Label()
        Me.TxtPowierzchniaDod2 = New System.Windows.Forms.TextBox()
        Me.ChkNaliczajOplaty = New System.Windows.Forms.CheckBox()
        Me.LblCecha = New System.Windows.Forms.Label()
        Me.CboCecha = New System.Windows.Forms.ComboBox()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.CboTypDokumentuCzynszowego = New System.Windows.Forms.ComboBox()
        Me.LblTypDokumentuCzynszowego = New System.Windows.Forms.Label()
        Me.LblWlasciciel = New System.Windows.Forms.Label()
        Me.TxtWlasciciel = New System.Windows.Forms.Label()
        Me.BtPlatnik = New System.Windows.Forms.Button()
        Me.GBoxLine01 = New System.Windows.Forms.GroupBox()
        Me.LblPlatnik = New System.Windows.Forms.Label()
        Me.TxtIloscIzb = New System.Windows.Forms.TextBox()
        Me.LblIloscIzb = New System.Windows.Forms.Label()
        Me.LblPowierzchniaDod = New System.Windows.Forms.Label()
        Me.TxtPowierzchniaDod = New System.Windows.Forms.TextBox()
        Me.LblUdzial = New System.Windows.Forms.Label()
        Me.TxtIloscOsob = New System.Windows.Forms.TextBox()
        Me.LblIloscOsob = New System.Windows.Forms.Label()
        Me.TxtUdzial = New System.Windows.Forms.TextBox()
        Me.LblPowierzchnia = New System.Windows.Forms.Label()
        Me.TxtPowierzchnia = New System.Windows.Forms.TextBox()
        Me.LblTypLokalu = New System.Windows.Forms.Label()
        Me.CboTypLokalu = New System.Windows.Forms.ComboBox()
        Me.TxtPlatnik = New System.Windows.Forms.Label()
        Me.LblNr = New System.Windows.Forms.Label()
        Me.TxtNrLokalu = New System.Windows.Forms.TextBox()
        Me.LblWrBrutto = New System.Windows.Forms.Label()
        Me.TxtWrBrutto = New System.Windows.Forms.Label()
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxNewSkladnik = New torlerel.PVContextMenu()
        Me.CtxNewSkladnikSkladnik = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxNewSkladnikZestaw = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuSkladniki = New torlerel.PVContextMenu()
        Me.CtxMnuSkladnikiNew = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuSkladnikiOpen = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuSkladnikiSep01 = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuSkladnikiDelete = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuMierniki = New torlerel.PVContextMenu()
        Me.CtxMnuMiernikiNew = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuMiernikiOpen = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuMiernikiSep01 = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuMiernikiDelete = New torlerel.PVContextMenu.CMenuItem()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabSkladniki = New System.Windows.Forms.TabPage()
        Me.PnlTabSkladnikiFill = New System.Windows.Forms.Panel()
        Me.ListVSkladniki = New System.Windows.Forms.ListView()
        Me.CHSkladnikNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHSkladnikIlosc = New System.Windows.Forms.ColumnHeader()
        Me.CHSkladnikJm = New System.Windows.Forms.ColumnHeader()
        Me.CHSkladnikCena = New System.Windows.Forms.ColumnHeader()
        Me.CHSkladnikVat = New System.Windows.Forms.ColumnHeader()
        Me.CHSkladnikWrNetto = New System.Windows.Forms.ColumnHeader()
        Me.CHSkladnikWrBrutto = New System.Windows.Forms.ColumnHeader()
        Me.CHSkladnikTypDokumentu = New System.Windows.Forms.ColumnHeader()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTabSkladnikiTop = New System.Windows.Forms.Panel()
        Me.CboZestawSkladnikow = New System.Windows.Forms.ComboBox()
        Me.TBarSkladniki = New System.Windows.Forms.ToolBar()
        Me.TBarSkladnikiNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarSkladnikiOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarSkladnikiSep01 = New System.Windows.Forms.ToolBarButton()
        Me.TBarSkladnikiDelete = New System.Windows.Forms.ToolBarButton()
        Me.TabMierniki = New System.Windows.Forms.TabPage()
        Me.ListVMierniki = New System.Windows.Forms.ListView()
        Me.CHMiernikiTyp = New System.Windows.Forms.ColumnHeader()
        Me.CHMiernikiNumer = New System.Windows.Forms.ColumnHeader()
        Me.CHMiernikiWskaznik = New System.Windows.Forms.ColumnHeader()
        Me.CHMiernikiStanP = New System.Windows.Forms.ColumnHeader()
        Me.CHMiernikDataDo = New System.Windows.Forms.ColumnHeader()
        Me.CHMiernikWspWyrownawczy = New System.Windows.Forms.ColumnHeader()
        Me.TBarMierniki = New System.Windows.Forms.ToolBar()
        Me.TBarMiernikiNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarMiernikiOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarMiernikiSep01 = New System.Windows.Forms.ToolBarButton()
        Me.TBarMiernikiDelete = New System.Windows.Forms.ToolBarButton()
        Me.TabInfo = New System.Windows.Forms.TabPage()
        Me.TxtOpis = New System.Windows.Forms.TextBox()
        Me.TabOsoby = New System.Windows.Forms.TabPage()
        Me.PnlOsobyListV = New System.Windows.Forms.Panel()
        Me.ListVOsoby = New System.Windows.Forms.ListView()
        Me.CHOsobyRodzaj = New System.Windows.Forms.ColumnHeader()
        Me.CHOsobyNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHOsobyUlica = New System.Windows.Forms.ColumnHeader()
        Me.CHOsobyUdzial = New System.Windows.Forms.ColumnHeader()
        Me.CHOsobyTelefon = New System.Windows.Forms.ColumnHeader()
        Me.PnlOsobyToolBar = New System.Windows.Forms.Panel()
        Me.TBarOsoby = New System.Windows.Forms.ToolBar()
        Me.TBarOsobyNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarOsobyOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarOsobySep01 = New System.Windows.Forms.ToolBarButton()
        Me.TBarOsobyDelete = New System.Windows.Forms.ToolBarButton()
        Me.TBarOsobySep02 = New System.Windows.Forms.ToolBarButton()
        Me.CtxMnuOsoby = New torlerel.PVContextMenu()
        Me.CtxMnuOsobyNew = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuOsobyOpen = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuOsobySep01 = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuOsobyDelete = New torlerel.PVContextMenu.CMenuItem()
        Me.TxtKodDomofonu = New System.Windows.Forms.TextBox()
        Me.TxtKodBramy = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        CType(Me.TxtPoziom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab.SuspendLayout()
        Me.TabSkladniki.SuspendLayout()
        Me.PnlTabSkladnikiFill.SuspendLayout()
        Me.PnlTabSkladnikiTop.SuspendLayout()
        Me.TabMierniki.SuspendLayout()
        Me.TabInfo.SuspendLayout()
        Me.TabOsoby.SuspendLayout()
        Me.PnlOsobyListV.SuspendLayout()
        Me.PnlOsobyToolBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(1085, 640)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.Label3)
        Me.GBox.Controls.Add(Me.Label2)
        Me.GBox.Controls.Add(Me.TxtKodBramy)
        Me.GBox.Controls.Add(Me.TxtKodDomofonu)
        Me.GBox.Controls.Add(Me.LblDataKw)
        Me.GBox.Controls.Add(Me.DtDataKw)
        Me.GBox.Controls.Add(Me.CboStatusLokalu)
        Me.GBox.Controls.Add(Me.LblStatusLokalu)
        Me.GBox.Controls.Add(Me.LblNrKw)
        Me.GBox.Controls.Add(Me.TxtNrKw)
        Me.GBox.Controls.Add(Me.TxtPoziom)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.LblPowierzchniaDod2)
        Me.GBox.Controls.Add(Me.TxtPowierzchniaDod2)
        Me.GBox.Controls.Add(Me.ChkNaliczajOplaty)
        Me.GBox.Controls.Add(Me.LblCecha)
        Me.GBox.Controls.Add(Me.CboCecha)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.CboTypDokumentuCzynszowego)
        Me.GBox.Controls.Add(Me.LblTypDokumentuCzynszowego)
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
        Me.GBox.Size = New System.Drawing.Size(1085, 252)
        Me.GBox.TabIndex = 111
        Me.GBox.TabStop = False
        Me.GBox.Tag = "DEFAULT"
        '
        'LblDataKw
        '
        Me.LblDataKw.AutoSize = True
        Me.LblDataKw.Location = New System.Drawing.Point(957, 131)
        Me.LblDataKw.Name = "LblDataKw"
        Me.LblDataKw.Size = New System.Drawing.Size(90, 17)
        Me.LblDataKw.TabIndex = 58
        Me.LblDataKw.Text = "Data zał. KW"
        Me.LblDataKw.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataKw
        '
        Me.DtDataKw.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DtDataKw.Location = New System.Drawing.Point(960, 153)
        Me.DtDataKw.Name = "DtDataKw"
        Me.DtDataKw.Size = New System.Drawing.Size(113, 22)
        Me.DtDataKw.TabIndex = 16
        '
        'CboStatusLokalu
        '
        Me.CboStatusLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatusLokalu.Location = New System.Drawing.Point(418, 152)
        Me.CboStatusLokalu.Name = "CboStatusLokalu"
        Me.CboStatusLokalu.Size = New System.Drawing.Size(210, 24)
        Me.CboStatusLokalu.TabIndex = 13
        Me.CboStatusLokalu.Tag = ""
        '
        'LblStatusLokalu
        '
        Me.LblStatusLokalu.AutoSize = True
        Me.LblStatusLokalu.Location = New System.Drawing.Point(418, 131)
        Me.LblStatusLokalu.Name = "LblStatusLokalu"
        Me.LblStatusLokalu.Size = New System.Drawing.Size(89, 17)
        Me.LblStatusLokalu.TabIndex = 56
        Me.LblStatusLokalu.Text = "Status lokalu"
        Me.LblStatusLokalu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblNrKw
        '
        Me.LblNrKw.AutoSize = True
        Me.LblNrKw.Location = New System.Drawing.Point(727, 130)
        Me.LblNrKw.Name = "LblNrKw"
        Me.LblNrKw.Size = New System.Drawing.Size(76, 17)
        Me.LblNrKw.TabIndex = 54
        Me.LblNrKw.Text = "Numer KW"
        Me.LblNrKw.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNrKw
        '
        Me.TxtNrKw.Location = New System.Drawing.Point(727, 152)
        Me.TxtNrKw.MaxLength = 50
        Me.TxtNrKw.Name = "TxtNrKw"
        Me.TxtNrKw.Size = New System.Drawing.Size(227, 22)
        Me.TxtNrKw.TabIndex = 15
        Me.TxtNrKw.Tag = ""
        '
        'TxtPoziom
        '
        Me.TxtPoziom.Location = New System.Drawing.Point(12, 154)
        Me.TxtPoziom.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.TxtPoziom.Minimum = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.TxtPoziom.Name = "TxtPoziom"
        Me.TxtPoziom.Size = New System.Drawing.Size(89, 22)
        Me.TxtPoziom.TabIndex = 6
        Me.TxtPoziom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 133)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "Kondygnacja"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblPowierzchniaDod2
        '
        Me.LblPowierzchniaDod2.AutoSize = True
        Me.LblPowierzchniaDod2.Location = New System.Drawing.Point(206, 76)
        Me.LblPowierzchniaDod2.Name = "LblPowierzchniaDod2"
        Me.LblPowierzchniaDod2.Size = New System.Drawing.Size(82, 17)
        Me.LblPowierzchniaDod2.TabIndex = 49
        Me.LblPowierzchniaDod2.Text = "Pow. dod. 2"
        Me.LblPowierzchniaDod2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtPowierzchniaDod2
        '
        Me.TxtPowierzchniaDod2.Location = New System.Drawing.Point(206, 97)
        Me.TxtPowierzchniaDod2.MaxLength = 10
        Me.TxtPowierzchniaDod2.Name = "TxtPowierzchniaDod2"
        Me.TxtPowierzchniaDod2.Size = New System.Drawing.Size(87, 22)
        Me.TxtPowierzchniaDod2.TabIndex = 4
        Me.TxtPowierzchniaDod2.Tag = ""
        Me.TxtPowierzchniaDod2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkNaliczajOplaty
        '
        Me.ChkNaliczajOplaty.AutoSize = True
        Me.ChkNaliczajOplaty.Location = New System.Drawing.Point(418, 208)
        Me.ChkNaliczajOplaty.Name = "ChkNaliczajOplaty"
        Me.ChkNaliczajOplaty.Size = New System.Drawing.Size(121, 21)
        Me.ChkNaliczajOplaty.TabIndex = 17
        Me.ChkNaliczajOplaty.Text = "Naliczaj opłaty"
        Me.ChkNaliczajOplaty.UseVisualStyleBackColor = True
        '
        'LblCecha
        '
        Me.LblCecha.AutoSize = True
        Me.LblCecha.Location = New System.Drawing.Point(110, 188)
        Me.LblCecha.Name = "LblCecha"
        Me.LblCecha.Size = New System.Drawing.Size(48, 17)
        Me.LblCecha.TabIndex = 46
        Me.LblCecha.Text = "Cecha"
        '
        'CboCecha
        '
        Me.CboCecha.FormattingEnabled = True
        Me.CboCecha.Location = New System.Drawing.Point(110, 208)
        Me.CboCecha.Name = "CboCecha"
        Me.CboCecha.Size = New System.Drawing.Size(279, 24)
        Me.CboCecha.TabIndex = 9
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(12, 209)
        Me.TxtSort.MaxLength = 4
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(87, 22)
        Me.TxtSort.TabIndex = 8
        Me.TxtSort.Tag = ""
        Me.TxtSort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblSort
        '
        Me.LblSort.AutoSize = True
        Me.LblSort.Location = New System.Drawing.Point(12, 187)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(69, 17)
        Me.LblSort.TabIndex = 45
        Me.LblSort.Text = "Kolejność"
        Me.LblSort.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CboTypDokumentuCzynszowego
        '
        Me.CboTypDokumentuCzynszowego.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypDokumentuCzynszowego.Location = New System.Drawing.Point(634, 208)
        Me.CboTypDokumentuCzynszowego.Name = "CboTypDokumentuCzynszowego"
        Me.CboTypDokumentuCzynszowego.Size = New System.Drawing.Size(320, 24)
        Me.CboTypDokumentuCzynszowego.TabIndex = 18
        Me.CboTypDokumentuCzynszowego.Tag = ""
        '
        'LblTypDokumentuCzynszowego
        '
        Me.LblTypDokumentuCzynszowego.AutoSize = True
        Me.LblTypDokumentuCzynszowego.Location = New System.Drawing.Point(634, 188)
        Me.LblTypDokumentuCzynszowego.Name = "LblTypDokumentuCzynszowego"
        Me.LblTypDokumentuCzynszowego.Size = New System.Drawing.Size(253, 17)
        Me.LblTypDokumentuCzynszowego.TabIndex = 43
        Me.LblTypDokumentuCzynszowego.Text = "Domyślny rodzaj dokumentu naliczenia"
        Me.LblTypDokumentuCzynszowego.TextAlign = System.Drawing.ContentAlignment.BottomLeft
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
        Me.TxtWlasciciel.Size = New System.Drawing.Size(655, 23)
        Me.TxtWlasciciel.TabIndex = 12
        Me.TxtWlasciciel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtPlatnik
        '
        Me.BtPlatnik.Location = New System.Drawing.Point(995, 41)
        Me.BtPlatnik.Name = "BtPlatnik"
        Me.BtPlatnik.Size = New System.Drawing.Size(78, 25)
        Me.BtPlatnik.TabIndex = 11
        Me.BtPlatnik.Tag = "PLATNIK"
        Me.BtPlatnik.Text = "Zmień"
        '
        'GBoxLine01
        '
        Me.GBoxLine01.Location = New System.Drawing.Point(403, 11)
        Me.GBoxLine01.Name = "GBoxLine01"
        Me.GBoxLine01.Size = New System.Drawing.Size(5, 230)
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
        Me.TxtIloscIzb.Location = New System.Drawing.Point(110, 154)
        Me.TxtIloscIzb.MaxLength = 10
        Me.TxtIloscIzb.Name = "TxtIloscIzb"
        Me.TxtIloscIzb.Size = New System.Drawing.Size(87, 22)
        Me.TxtIloscIzb.TabIndex = 7
        Me.TxtIloscIzb.Tag = ""
        Me.TxtIloscIzb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblIloscIzb
        '
        Me.LblIloscIzb.AutoSize = True
        Me.LblIloscIzb.Location = New System.Drawing.Point(139, 134)
        Me.LblIloscIzb.Name = "LblIloscIzb"
        Me.LblIloscIzb.Size = New System.Drawing.Size(58, 17)
        Me.LblIloscIzb.TabIndex = 34
        Me.LblIloscIzb.Text = "Ilość izb"
        Me.LblIloscIzb.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblPowierzchniaDod
        '
        Me.LblPowierzchniaDod.AutoSize = True
        Me.LblPowierzchniaDod.Location = New System.Drawing.Point(110, 76)
        Me.LblPowierzchniaDod.Name = "LblPowierzchniaDod"
        Me.LblPowierzchniaDod.Size = New System.Drawing.Size(70, 17)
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
        Me.TxtPowierzchniaDod.TabIndex = 3
        Me.TxtPowierzchniaDod.Tag = ""
        Me.TxtPowierzchniaDod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblUdzial
        '
        Me.LblUdzial.AutoSize = True
        Me.LblUdzial.Location = New System.Drawing.Point(634, 130)
        Me.LblUdzial.Name = "LblUdzial"
        Me.LblUdzial.Size = New System.Drawing.Size(71, 17)
        Me.LblUdzial.TabIndex = 31
        Me.LblUdzial.Text = "Udział [%]"
        Me.LblUdzial.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtIloscOsob
        '
        Me.TxtIloscOsob.Location = New System.Drawing.Point(302, 98)
        Me.TxtIloscOsob.MaxLength = 10
        Me.TxtIloscOsob.Name = "TxtIloscOsob"
        Me.TxtIloscOsob.Size = New System.Drawing.Size(87, 22)
        Me.TxtIloscOsob.TabIndex = 5
        Me.TxtIloscOsob.Tag = ""
        Me.TxtIloscOsob.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblIloscOsob
        '
        Me.LblIloscOsob.AutoSize = True
        Me.LblIloscOsob.Location = New System.Drawing.Point(302, 77)
        Me.LblIloscOsob.Name = "LblIloscOsob"
        Me.LblIloscOsob.Size = New System.Drawing.Size(71, 17)
        Me.LblIloscOsob.TabIndex = 29
        Me.LblIloscOsob.Text = "Ilość osób"
        Me.LblIloscOsob.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtUdzial
        '
        Me.TxtUdzial.Location = New System.Drawing.Point(634, 152)
        Me.TxtUdzial.MaxLength = 10
        Me.TxtUdzial.Name = "TxtUdzial"
        Me.TxtUdzial.Size = New System.Drawing.Size(87, 22)
        Me.TxtUdzial.TabIndex = 14
        Me.TxtUdzial.Tag = ""
        Me.TxtUdzial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblPowierzchnia
        '
        Me.LblPowierzchnia.AutoSize = True
        Me.LblPowierzchnia.Location = New System.Drawing.Point(14, 76)
        Me.LblPowierzchnia.Name = "LblPowierzchnia"
        Me.LblPowierzchnia.Size = New System.Drawing.Size(91, 17)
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
        Me.TxtPowierzchnia.TabIndex = 2
        Me.TxtPowierzchnia.Tag = ""
        Me.TxtPowierzchnia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblTypLokalu
        '
        Me.LblTypLokalu.Location = New System.Drawing.Point(14, 18)
        Me.LblTypLokalu.Name = "LblTypLokalu"
        Me.LblTypLokalu.Size = New System.Drawing.Size(120, 19)
        Me.LblTypLokalu.TabIndex = 25
        Me.LblTypLokalu.Text = "Rodzaj lokalu"
        Me.LblTypLokalu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboTypLokalu
        '
        Me.CboTypLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypLokalu.Location = New System.Drawing.Point(14, 42)
        Me.CboTypLokalu.Name = "CboTypLokalu"
        Me.CboTypLokalu.Size = New System.Drawing.Size(279, 24)
        Me.CboTypLokalu.TabIndex = 0
        Me.CboTypLokalu.Tag = ""
        '
        'TxtPlatnik
        '
        Me.TxtPlatnik.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPlatnik.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtPlatnik.Location = New System.Drawing.Point(418, 42)
        Me.TxtPlatnik.Name = "TxtPlatnik"
        Me.TxtPlatnik.Size = New System.Drawing.Size(571, 23)
        Me.TxtPlatnik.TabIndex = 10
        Me.TxtPlatnik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNr
        '
        Me.LblNr.Location = New System.Drawing.Point(302, 20)
        Me.LblNr.Name = "LblNr"
        Me.LblNr.Size = New System.Drawing.Size(77, 19)
        Me.LblNr.TabIndex = 23
        Me.LblNr.Text = "Nr"
        Me.LblNr.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNrLokalu
        '
        Me.TxtNrLokalu.Location = New System.Drawing.Point(302, 44)
        Me.TxtNrLokalu.MaxLength = 10
        Me.TxtNrLokalu.Name = "TxtNrLokalu"
        Me.TxtNrLokalu.Size = New System.Drawing.Size(87, 22)
        Me.TxtNrLokalu.TabIndex = 1
        Me.TxtNrLokalu.Tag = "DEFAULT"
        '
        'LblWrBrutto
        '
        Me.LblWrBrutto.Location = New System.Drawing.Point(509, 11)
        Me.LblWrBrutto.Name = "LblWrBrutto"
        Me.LblWrBrutto.Size = New System.Drawing.Size(129, 20)
        Me.LblWrBrutto.TabIndex = 42
        Me.LblWrBrutto.Text = "Wartość naliczenia"
        Me.LblWrBrutto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWrBrutto
        '
        Me.TxtWrBrutto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWrBrutto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtWrBrutto.Location = New System.Drawing.Point(644, 9)
        Me.TxtWrBrutto.Name = "TxtWrBrutto"
        Me.TxtWrBrutto.Size = New System.Drawing.Size(116, 23)
        Me.TxtWrBrutto.TabIndex = 41
        Me.TxtWrBrutto.Text = "0,00"
        Me.TxtWrBrutto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ImgListTb
        '
        Me.ImgListTb.ImageStream = CType(resources.GetObject("ImgListTb.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTb.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTb.Images.SetKeyName(0, "")
        Me.ImgListTb.Images.SetKeyName(1, "")
        Me.ImgListTb.Images.SetKeyName(2, "")
        Me.ImgListTb.Images.SetKeyName(3, "")
        Me.ImgListTb.Images.SetKeyName(4, "Face16.ico")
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
        'CtxMnuSkladniki
        '
        Me.CtxMnuSkladniki.ImageList = Me.ImgListTb
        Me.CtxMnuSkladniki.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuSkladnikiNew, Me.CtxMnuSkladnikiOpen, Me.CtxMnuSkladnikiSep01, Me.CtxMnuSkladnikiDelete})
        '
        'CtxMnuSkladnikiNew
        '
        Me.CtxMnuSkladnikiNew.ImageIndex = 0
        Me.CtxMnuSkladnikiNew.Index = 0
        Me.CtxMnuSkladnikiNew.OwnerDraw = True
        Me.CtxMnuSkladnikiNew.Tag = "NEWSKLADNIK"
        Me.CtxMnuSkladnikiNew.Text = "Dodaj nowy składnik"
        '
        'CtxMnuSkladnikiOpen
        '
        Me.CtxMnuSkladnikiOpen.ImageIndex = 2
        Me.CtxMnuSkladnikiOpen.Index = 1
        Me.CtxMnuSkladnikiOpen.OwnerDraw = True
        Me.CtxMnuSkladnikiOpen.Tag = "OPENSKLADNIK"
        Me.CtxMnuSkladnikiOpen.Text = "Edycja"
        '
        'CtxMnuSkladnikiSep01
        '
        Me.CtxMnuSkladnikiSep01.Index = 2
        Me.CtxMnuSkladnikiSep01.Tag = ""
        Me.CtxMnuSkladnikiSep01.Text = "-"
        '
        'CtxMnuSkladnikiDelete
        '
        Me.CtxMnuSkladnikiDelete.ImageIndex = 3
        Me.CtxMnuSkladnikiDelete.Index = 3
        Me.CtxMnuSkladnikiDelete.OwnerDraw = True
        Me.CtxMnuSkladnikiDelete.Tag = "DELETESKLADNIK"
        Me.CtxMnuSkladnikiDelete.Text = "Usuń"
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
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabSkladniki)
        Me.Tab.Controls.Add(Me.TabMierniki)
        Me.Tab.Controls.Add(Me.TabInfo)
        Me.Tab.Controls.Add(Me.TabOsoby)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 252)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(1085, 388)
        Me.Tab.TabIndex = 112
        '
        'TabSkladniki
        '
        Me.TabSkladniki.Controls.Add(Me.PnlTabSkladnikiFill)
        Me.TabSkladniki.Controls.Add(Me.PnlTabSkladnikiTop)
        Me.TabSkladniki.Location = New System.Drawing.Point(4, 25)
        Me.TabSkladniki.Name = "TabSkladniki"
        Me.TabSkladniki.Size = New System.Drawing.Size(1077, 359)
        Me.TabSkladniki.TabIndex = 0
        Me.TabSkladniki.Tag = "SKLADNIKI"
        Me.TabSkladniki.Text = "Składniki opłat"
        Me.TabSkladniki.UseVisualStyleBackColor = True
        '
        'PnlTabSkladnikiFill
        '
        Me.PnlTabSkladnikiFill.Controls.Add(Me.ListVSkladniki)
        Me.PnlTabSkladnikiFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlTabSkladnikiFill.Location = New System.Drawing.Point(0, 39)
        Me.PnlTabSkladnikiFill.Name = "PnlTabSkladnikiFill"
        Me.PnlTabSkladnikiFill.Size = New System.Drawing.Size(1077, 320)
        Me.PnlTabSkladnikiFill.TabIndex = 44
        '
        'ListVSkladniki
        '
        Me.ListVSkladniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHSkladnikNazwa, Me.CHSkladnikIlosc, Me.CHSkladnikJm, Me.CHSkladnikCena, Me.CHSkladnikVat, Me.CHSkladnikWrNetto, Me.CHSkladnikWrBrutto, Me.CHSkladnikTypDokumentu})
        Me.ListVSkladniki.ContextMenu = Me.CtxMnuSkladniki
        Me.ListVSkladniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVSkladniki.FullRowSelect = True
        Me.ListVSkladniki.HideSelection = False
        Me.ListVSkladniki.Location = New System.Drawing.Point(0, 0)
        Me.ListVSkladniki.Name = "ListVSkladniki"
        Me.ListVSkladniki.Size = New System.Drawing.Size(1077, 320)
        Me.ListVSkladniki.SmallImageList = Me.ImgListV
        Me.ListVSkladniki.TabIndex = 13
        Me.ListVSkladniki.UseCompatibleStateImageBehavior = False
        Me.ListVSkladniki.View = System.Windows.Forms.View.Details
        '
        'CHSkladnikNazwa
        '
        Me.CHSkladnikNazwa.Text = "Nazwa składnika"
        Me.CHSkladnikNazwa.Width = 300
        '
        'CHSkladnikIlosc
        '
        Me.CHSkladnikIlosc.Text = "Ilość"
        Me.CHSkladnikIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHSkladnikIlosc.Width = 100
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
        Me.CHSkladnikCena.Width = 80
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
        Me.CHSkladnikWrNetto.Width = 110
        '
        'CHSkladnikWrBrutto
        '
        Me.CHSkladnikWrBrutto.Text = "Wart. brutto"
        Me.CHSkladnikWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHSkladnikWrBrutto.Width = 120
        '
        'CHSkladnikTypDokumentu
        '
        Me.CHSkladnikTypDokumentu.Text = "Rodzaj dokumentu"
        Me.CHSkladnikTypDokumentu.Width = 200
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        Me.ImgListV.Images.SetKeyName(1, "")
        Me.ImgListV.Images.SetKeyName(2, "")
        Me.ImgListV.Images.SetKeyName(3, "Face16.ico")
        '
        'PnlTabSkladnikiTop
        '
        Me.PnlTabSkladnikiTop.Controls.Add(Me.TxtWrBrutto)
        Me.PnlTabSkladnikiTop.Controls.Add(Me.LblWrBrutto)
        Me.PnlTabSkladnikiTop.Controls.Add(Me.CboZestawSkladnikow)
        Me.PnlTabSkladnikiTop.Controls.Add(Me.TBarSkladniki)
        Me.PnlTabSkladnikiTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTabSkladnikiTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTabSkladnikiTop.Name = "PnlTabSkladnikiTop"
        Me.PnlTabSkladnikiTop.Size = New System.Drawing.Size(1077, 39)
        Me.PnlTabSkladnikiTop.TabIndex = 43
        '
        'CboZestawSkladnikow
        '
        Me.CboZestawSkladnikow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZestawSkladnikow.Location = New System.Drawing.Point(154, 8)
        Me.CboZestawSkladnikow.Name = "CboZestawSkladnikow"
        Me.CboZestawSkladnikow.Size = New System.Drawing.Size(254, 24)
        Me.CboZestawSkladnikow.TabIndex = 12
        '
        'TBarSkladniki
        '
        Me.TBarSkladniki.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarSkladniki.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarSkladnikiNew, Me.TBarSkladnikiOpen, Me.TBarSkladnikiSep01, Me.TBarSkladnikiDelete})
        Me.TBarSkladniki.Divider = False
        Me.TBarSkladniki.Dock = System.Windows.Forms.DockStyle.None
        Me.TBarSkladniki.DropDownArrows = True
        Me.TBarSkladniki.ImageList = Me.ImgListTb
        Me.TBarSkladniki.Location = New System.Drawing.Point(5, 8)
        Me.TBarSkladniki.Name = "TBarSkladniki"
        Me.TBarSkladniki.ShowToolTips = True
        Me.TBarSkladniki.Size = New System.Drawing.Size(120, 26)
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
        Me.TabMierniki.Size = New System.Drawing.Size(1077, 359)
        Me.TabMierniki.TabIndex = 1
        Me.TabMierniki.Tag = "MIERNIKI"
        Me.TabMierniki.Text = "Mierniki"
        Me.TabMierniki.UseVisualStyleBackColor = True
        Me.TabMierniki.Visible = False
        '
        'ListVMierniki
        '
        Me.ListVMierniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHMiernikiTyp, Me.CHMiernikiNumer, Me.CHMiernikiWskaznik, Me.CHMiernikiStanP, Me.CHMiernikDataDo, Me.CHMiernikWspWyrownawczy})
        Me.ListVMierniki.ContextMenu = Me.CtxMnuMierniki
        Me.ListVMierniki.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListVMierniki.FullRowSelect = True
        Me.ListVMierniki.HideSelection = False
        Me.ListVMierniki.Location = New System.Drawing.Point(0, 41)
        Me.ListVMierniki.Name = "ListVMierniki"
        Me.ListVMierniki.Size = New System.Drawing.Size(1077, 318)
        Me.ListVMierniki.SmallImageList = Me.ImgListV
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
        Me.CHMiernikiNumer.Width = 120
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
        Me.CHMiernikiStanP.Width = 110
        '
        'CHMiernikDataDo
        '
        Me.CHMiernikDataDo.Text = "Legalny do"
        Me.CHMiernikDataDo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHMiernikDataDo.Width = 120
        '
        'CHMiernikWspWyrownawczy
        '
        Me.CHMiernikWspWyrownawczy.Text = "Wsp. wyrówn."
        Me.CHMiernikWspWyrownawczy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHMiernikWspWyrownawczy.Width = 100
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
        'TabInfo
        '
        Me.TabInfo.Controls.Add(Me.TxtOpis)
        Me.TabInfo.Location = New System.Drawing.Point(4, 25)
        Me.TabInfo.Name = "TabInfo"
        Me.TabInfo.Size = New System.Drawing.Size(1077, 359)
        Me.TabInfo.TabIndex = 2
        Me.TabInfo.Text = "Informacje dodatkowe"
        Me.TabInfo.UseVisualStyleBackColor = True
        '
        'TxtOpis
        '
        Me.TxtOpis.AcceptsReturn = True
        Me.TxtOpis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtOpis.Location = New System.Drawing.Point(0, 0)
        Me.TxtOpis.MaxLength = 250
        Me.TxtOpis.Multiline = True
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(1077, 359)
        Me.TxtOpis.TabIndex = 0
        '
        'TabOsoby
        '
        Me.TabOsoby.Controls.Add(Me.PnlOsobyListV)
        Me.TabOsoby.Controls.Add(Me.PnlOsobyToolBar)
        Me.TabOsoby.Location = New System.Drawing.Point(4, 25)
        Me.TabOsoby.Name = "TabOsoby"
        Me.TabOsoby.Size = New System.Drawing.Size(1077, 359)
        Me.TabOsoby.TabIndex = 3
        Me.TabOsoby.Text = "Osoby"
        Me.TabOsoby.UseVisualStyleBackColor = True
        '
        'PnlOsobyListV
        '
        Me.PnlOsobyListV.Controls.Add(Me.ListVOsoby)
        Me.PnlOsobyListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlOsobyListV.Location = New System.Drawing.Point(0, 42)
        Me.PnlOsobyListV.Name = "PnlOsobyListV"
        Me.PnlOsobyListV.Size = New System.Drawing.Size(1077, 317)
        Me.PnlOsobyListV.TabIndex = 1
        '
        'ListVOsoby
        '
        Me.ListVOsoby.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHOsobyRodzaj, Me.CHOsobyNazwa, Me.CHOsobyUlica, Me.CHOsobyUdzial, Me.CHOsobyTelefon})
        Me.ListVOsoby.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVOsoby.FullRowSelect = True
        Me.ListVOsoby.HideSelection = False
        Me.ListVOsoby.Location = New System.Drawing.Point(0, 0)
        Me.ListVOsoby.Name = "ListVOsoby"
        Me.ListVOsoby.Size = New System.Drawing.Size(1077, 317)
        Me.ListVOsoby.SmallImageList = Me.ImgListV
        Me.ListVOsoby.TabIndex = 0
        Me.ListVOsoby.UseCompatibleStateImageBehavior = False
        Me.ListVOsoby.View = System.Windows.Forms.View.Details
        '
        'CHOsobyRodzaj
        '
        Me.CHOsobyRodzaj.Text = "Rodzaj"
        Me.CHOsobyRodzaj.Width = 150
        '
        'CHOsobyNazwa
        '
        Me.CHOsobyNazwa.Text = "Nazwisko i imię / Nazwa"
        Me.CHOsobyNazwa.Width = 200
        '
        'CHOsobyUlica
        '
        Me.CHOsobyUlica.Text = "Adres"
        Me.CHOsobyUlica.Width = 250
        '
        'CHOsobyUdzial
        '
        Me.CHOsobyUdzial.Text = "Udział w lok. [%]"
        Me.CHOsobyUdzial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHOsobyUdzial.Width = 120
        '
        'CHOsobyTelefon
        '
        Me.CHOsobyTelefon.Text = "Telefon"
        Me.CHOsobyTelefon.Width = 120
        '
        'PnlOsobyToolBar
        '
        Me.PnlOsobyToolBar.Controls.Add(Me.TBarOsoby)
        Me.PnlOsobyToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlOsobyToolBar.Location = New System.Drawing.Point(0, 0)
        Me.PnlOsobyToolBar.Name = "PnlOsobyToolBar"
        Me.PnlOsobyToolBar.Size = New System.Drawing.Size(1077, 42)
        Me.PnlOsobyToolBar.TabIndex = 0
        '
        'TBarOsoby
        '
        Me.TBarOsoby.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarOsoby.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarOsobyNew, Me.TBarOsobyOpen, Me.TBarOsobySep01, Me.TBarOsobyDelete, Me.TBarOsobySep02})
        Me.TBarOsoby.Divider = False
        Me.TBarOsoby.Dock = System.Windows.Forms.DockStyle.None
        Me.TBarOsoby.DropDownArrows = True
        Me.TBarOsoby.ImageList = Me.ImgListTb
        Me.TBarOsoby.Location = New System.Drawing.Point(3, 9)
        Me.TBarOsoby.Name = "TBarOsoby"
        Me.TBarOsoby.ShowToolTips = True
        Me.TBarOsoby.Size = New System.Drawing.Size(120, 26)
        Me.TBarOsoby.TabIndex = 1
        '
        'TBarOsobyNew
        '
        Me.TBarOsobyNew.ImageIndex = 0
        Me.TBarOsobyNew.Name = "TBarOsobyNew"
        Me.TBarOsobyNew.Tag = "NEWOSOBA"
        Me.TBarOsobyNew.ToolTipText = "Dodaj osobę"
        '
        'TBarOsobyOpen
        '
        Me.TBarOsobyOpen.ImageIndex = 2
        Me.TBarOsobyOpen.Name = "TBarOsobyOpen"
        Me.TBarOsobyOpen.Tag = "OPENOSOBA"
        Me.TBarOsobyOpen.ToolTipText = "Edycja"
        '
        'TBarOsobySep01
        '
        Me.TBarOsobySep01.Name = "TBarOsobySep01"
        Me.TBarOsobySep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarOsobyDelete
        '
        Me.TBarOsobyDelete.ImageIndex = 3
        Me.TBarOsobyDelete.Name = "TBarOsobyDelete"
        Me.TBarOsobyDelete.Tag = "DELETEOSOBA"
        '
        'TBarOsobySep02
        '
        Me.TBarOsobySep02.Name = "TBarOsobySep02"
        Me.TBarOsobySep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'CtxMnuOsoby
        '
        Me.CtxMnuOsoby.ImageList = Me.ImgListTb
        Me.CtxMnuOsoby.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuOsobyNew, Me.CtxMnuOsobyOpen, Me.CtxMnuOsobySep01, Me.CtxMnuOsobyDelete})
        '
        'CtxMnuOsobyNew
        '
        Me.CtxMnuOsobyNew.ImageIndex = 0
        Me.CtxMnuOsobyNew.Index = 0
        Me.CtxMnuOsobyNew.OwnerDraw = True
        Me.CtxMnuOsobyNew.Tag = "NEWOSOBA"
        Me.CtxMnuOsobyNew.Text = "Dodaj ..."
        '
        'CtxMnuOsobyOpen
        '
        Me.CtxMnuOsobyOpen.ImageIndex = 2
        Me.CtxMnuOsobyOpen.Index = 1
        Me.CtxMnuOsobyOpen.OwnerDraw = True
        Me.CtxMnuOsobyOpen.Tag = "OPENOSOBA"
        Me.CtxMnuOsobyOpen.Text = "Edycja"
        '
        'CtxMnuOsobySep01
        '
        Me.CtxMnuOsobySep01.Index = 2
        Me.CtxMnuOsobySep01.Tag = ""
        Me.CtxMnuOsobySep01.Text = "-"
        '
        'CtxMnuOsobyDelete
        '
        Me.CtxMnuOsobyDelete.ImageIndex = 3
        Me.CtxMnuOsobyDelete.Index = 3
        Me.CtxMnuOsobyDelete.OwnerDraw = True
        Me.CtxMnuOsobyDelete.Tag = "DELETEOSOBA"
        Me.CtxMnuOsobyDelete.Text = "Usuń"
        '
        'TxtKodDomofonu
        '
        Me.TxtKodDomofonu.Location = New System.Drawing.Point(206, 153)
        Me.TxtKodDomofonu.MaxLength = 10
        Me.TxtKodDomofonu.Name = "TxtKodDomofonu"
        Me.TxtKodDomofonu.Size = New System.Drawing.Size(87, 22)
        Me.TxtKodDomofonu.TabIndex = 59
        Me.TxtKodDomofonu.Tag = "DEFAULT"
        '
        'TxtKodBramy
        '
        Me.TxtKodBramy.Location = New System.Drawing.Point(302, 154)
        Me.TxtKodBramy.MaxLength = 12
        Me.TxtKodBramy.Name = "TxtKodBramy"
        Me.TxtKodBramy.Size = New System.Drawing.Size(87, 22)
        Me.TxtKodBramy.TabIndex = 60
        Me.TxtKodBramy.Tag = "DEFAULT"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(206, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Kod domof."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(299, 134)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 17)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "Kod bramy"
        '
        'frmLokal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(1085, 677)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLokal"
        Me.Text = "Lokal"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        CType(Me.TxtPoziom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab.ResumeLayout(False)
        Me.TabSkladniki.ResumeLayout(False)
        Me.PnlTabSkladnikiFill.ResumeLayout(False)
        Me.PnlTabSkladnikiTop.ResumeLayout(False)
        Me.PnlTabSkladnikiTop.PerformLayout()
        Me.TabMierniki.ResumeLayout(False)
        Me.TabMierniki.PerformLayout()
        Me.TabInfo.ResumeLayout(False)
        Me.TabInfo.PerformLayout()
        Me.TabOsoby.ResumeLayout(False)
        Me.PnlOsobyListV.ResumeLayout(False)
        Me.PnlOsobyToolBar.ResumeLayout(False)
        Me.PnlOsobyToolBar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
