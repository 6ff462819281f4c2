<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBudynek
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

    Friend WithEvents GBoxOgolne As System.Windows.Forms.GroupBox
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblNieruchomosc As System.Windows.Forms.Label
    Friend WithEvents CboNieruchomosc As System.Windows.Forms.ComboBox
    Friend WithEvents LblOsiedle As System.Windows.Forms.Label
    Friend WithEvents CboOsiedle As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtUlica As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtPoczta As System.Windows.Forms.TextBox
    Friend WithEvents ImgListTBar As System.Windows.Forms.ImageList
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents LblSlownik As System.Windows.Forms.Label
    Friend WithEvents CboSlownik As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxDekrety As System.Windows.Forms.GroupBox
    Friend WithEvents PnlListVDekrety As System.Windows.Forms.Panel
    Friend WithEvents ListVDekretySkladnikow As System.Windows.Forms.ListView
    Friend WithEvents PnlTbar As System.Windows.Forms.Panel
    Friend WithEvents TBar As System.Windows.Forms.ToolBar
    Friend WithEvents CHNazwaSkladnika As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNrKontaWn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNrKontaMaNetto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNrKontaMaVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBarRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarEwidencjaKs As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarEwidencjaPoza As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabOgolne As System.Windows.Forms.TabPage
    Friend WithEvents TabKsiegi As System.Windows.Forms.TabPage
    Friend WithEvents PnlKsiegiDekrety As System.Windows.Forms.Panel
    Friend WithEvents PnlKsiegiTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxKsiegiTop As System.Windows.Forms.GroupBox
    Friend WithEvents CboSposobKsiegowania As System.Windows.Forms.ComboBox
    Friend WithEvents LblNrEw As System.Windows.Forms.Label
    Friend WithEvents TxtNrEw As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtPowUzytkowa As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtPowLokali As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtIloscLokali As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtNrDzialki As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtDataOddania As System.Windows.Forms.TextBox
    Friend WithEvents BtWyliczIloscLokali As System.Windows.Forms.Button
    Friend WithEvents BtWyliczPowLokali As System.Windows.Forms.Button
    Friend WithEvents GBoxLine As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtNrKw As System.Windows.Forms.TextBox
    Friend WithEvents LblWrKluczaKosztow As System.Windows.Forms.Label
    Friend WithEvents TxtWrKluczaKosztow As System.Windows.Forms.TextBox
    Friend WithEvents TBarSep03 As System.Windows.Forms.ToolBarButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBudynek))
        Me.GBoxOgolne = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtNrKw = New System.Windows.Forms.TextBox
        Me.GBoxLine = New System.Windows.Forms.GroupBox
        Me.BtWyliczIloscLokali = New System.Windows.Forms.Button
        Me.BtWyliczPowLokali = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtNrDzialki = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtDataOddania = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtIloscLokali = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtPowLokali = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtPowUzytkowa = New System.Windows.Forms.TextBox
        Me.LblSlownik = New System.Windows.Forms.Label
        Me.CboSlownik = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtPoczta = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtUlica = New System.Windows.Forms.TextBox
        Me.LblNieruchomosc = New System.Windows.Forms.Label
        Me.CboNieruchomosc = New System.Windows.Forms.ComboBox
        Me.LblOsiedle = New System.Windows.Forms.Label
        Me.CboOsiedle = New System.Windows.Forms.ComboBox
        Me.LblSort = New System.Windows.Forms.Label
        Me.TxtSort = New System.Windows.Forms.TextBox
        Me.LblNazwa = New System.Windows.Forms.Label
        Me.TxtNazwa = New System.Windows.Forms.TextBox
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxDekrety = New System.Windows.Forms.GroupBox
        Me.PnlListVDekrety = New System.Windows.Forms.Panel
        Me.ListVDekretySkladnikow = New System.Windows.Forms.ListView
        Me.CHNazwaSkladnika = New System.Windows.Forms.ColumnHeader
        Me.CHNrKontaWn = New System.Windows.Forms.ColumnHeader
        Me.CHNrKontaMaNetto = New System.Windows.Forms.ColumnHeader
        Me.CHNrKontaMaVat = New System.Windows.Forms.ColumnHeader
        Me.PnlTbar = New System.Windows.Forms.Panel
        Me.TBar = New System.Windows.Forms.ToolBar
        Me.TBarRefresh = New System.Windows.Forms.ToolBarButton
        Me.TBarSep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarBtNew = New System.Windows.Forms.ToolBarButton
        Me.TBarBtOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarSep02 = New System.Windows.Forms.ToolBarButton
        Me.TBarBtDelete = New System.Windows.Forms.ToolBarButton
        Me.TBarSep03 = New System.Windows.Forms.ToolBarButton
        Me.TBarEwidencjaKs = New System.Windows.Forms.ToolBarButton
        Me.TBarEwidencjaPoza = New System.Windows.Forms.ToolBarButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabOgolne = New System.Windows.Forms.TabPage
        Me.TabKsiegi = New System.Windows.Forms.TabPage
        Me.PnlKsiegiDekrety = New System.Windows.Forms.Panel
        Me.PnlKsiegiTop = New System.Windows.Forms.Panel
        Me.GBoxKsiegiTop = New System.Windows.Forms.GroupBox
        Me.LblNrEw = New System.Windows.Forms.Label
        Me.TxtNrEw = New System.Windows.Forms.TextBox
        Me.CboSposobKsiegowania = New System.Windows.Forms.ComboBox
        Me.LblWrKluczaKosztow = New System.Windows.Forms.Label
        Me.TxtWrKluczaKosztow = New System.Windows.Forms.TextBox
        Me.PanelFill.SuspendLayout()
        Me.GBoxOgolne.SuspendLayout()
        Me.GBoxDekrety.SuspendLayout()
        Me.PnlListVDekrety.SuspendLayout()
        Me.PnlTbar.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabOgolne.SuspendLayout()
        Me.TabKsiegi.SuspendLayout()
        Me.PnlKsiegiDekrety.SuspendLayout()
        Me.PnlKsiegiTop.SuspendLayout()
        Me.GBoxKsiegiTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.TabControl1)
        Me.PanelFill.Size = New System.Drawing.Size(705, 467)
        '
        'GBoxOgolne
        '
        Me.GBoxOgolne.Controls.Add(Me.Label8)
        Me.GBoxOgolne.Controls.Add(Me.TxtNrKw)
        Me.GBoxOgolne.Controls.Add(Me.GBoxLine)
        Me.GBoxOgolne.Controls.Add(Me.BtWyliczIloscLokali)
        Me.GBoxOgolne.Controls.Add(Me.BtWyliczPowLokali)
        Me.GBoxOgolne.Controls.Add(Me.Label7)
        Me.GBoxOgolne.Controls.Add(Me.TxtNrDzialki)
        Me.GBoxOgolne.Controls.Add(Me.Label6)
        Me.GBoxOgolne.Controls.Add(Me.TxtDataOddania)
        Me.GBoxOgolne.Controls.Add(Me.Label5)
        Me.GBoxOgolne.Controls.Add(Me.TxtIloscLokali)
        Me.GBoxOgolne.Controls.Add(Me.Label4)
        Me.GBoxOgolne.Controls.Add(Me.TxtPowLokali)
        Me.GBoxOgolne.Controls.Add(Me.Label3)
        Me.GBoxOgolne.Controls.Add(Me.TxtPowUzytkowa)
        Me.GBoxOgolne.Controls.Add(Me.LblSlownik)
        Me.GBoxOgolne.Controls.Add(Me.CboSlownik)
        Me.GBoxOgolne.Controls.Add(Me.Label2)
        Me.GBoxOgolne.Controls.Add(Me.TxtPoczta)
        Me.GBoxOgolne.Controls.Add(Me.Label1)
        Me.GBoxOgolne.Controls.Add(Me.TxtUlica)
        Me.GBoxOgolne.Controls.Add(Me.LblNieruchomosc)
        Me.GBoxOgolne.Controls.Add(Me.CboNieruchomosc)
        Me.GBoxOgolne.Controls.Add(Me.LblOsiedle)
        Me.GBoxOgolne.Controls.Add(Me.CboOsiedle)
        Me.GBoxOgolne.Controls.Add(Me.LblSort)
        Me.GBoxOgolne.Controls.Add(Me.TxtSort)
        Me.GBoxOgolne.Controls.Add(Me.LblNazwa)
        Me.GBoxOgolne.Controls.Add(Me.TxtNazwa)
        Me.GBoxOgolne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOgolne.Location = New System.Drawing.Point(3, 3)
        Me.GBoxOgolne.Name = "GBoxOgolne"
        Me.GBoxOgolne.Size = New System.Drawing.Size(691, 432)
        Me.GBoxOgolne.TabIndex = 102
        Me.GBoxOgolne.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(462, 351)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 17)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Numer KW"
        '
        'TxtNrKw
        '
        Me.TxtNrKw.Location = New System.Drawing.Point(462, 372)
        Me.TxtNrKw.MaxLength = 50
        Me.TxtNrKw.Name = "TxtNrKw"
        Me.TxtNrKw.Size = New System.Drawing.Size(210, 22)
        Me.TxtNrKw.TabIndex = 40
        Me.TxtNrKw.Tag = ""
        '
        'GBoxLine
        '
        Me.GBoxLine.Location = New System.Drawing.Point(14, 256)
        Me.GBoxLine.Name = "GBoxLine"
        Me.GBoxLine.Size = New System.Drawing.Size(658, 8)
        Me.GBoxLine.TabIndex = 39
        Me.GBoxLine.TabStop = False
        '
        'BtWyliczIloscLokali
        '
        Me.BtWyliczIloscLokali.Location = New System.Drawing.Point(236, 344)
        Me.BtWyliczIloscLokali.Name = "BtWyliczIloscLokali"
        Me.BtWyliczIloscLokali.Size = New System.Drawing.Size(100, 25)
        Me.BtWyliczIloscLokali.TabIndex = 38
        Me.BtWyliczIloscLokali.Text = "Wylicz"
        Me.BtWyliczIloscLokali.UseVisualStyleBackColor = True
        '
        'BtWyliczPowLokali
        '
        Me.BtWyliczPowLokali.Location = New System.Drawing.Point(126, 344)
        Me.BtWyliczPowLokali.Name = "BtWyliczPowLokali"
        Me.BtWyliczPowLokali.Size = New System.Drawing.Size(100, 25)
        Me.BtWyliczPowLokali.TabIndex = 36
        Me.BtWyliczPowLokali.Text = "Wylicz"
        Me.BtWyliczPowLokali.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(462, 295)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 17)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Numer działki"
        '
        'TxtNrDzialki
        '
        Me.TxtNrDzialki.Location = New System.Drawing.Point(462, 316)
        Me.TxtNrDzialki.MaxLength = 50
        Me.TxtNrDzialki.Name = "TxtNrDzialki"
        Me.TxtNrDzialki.Size = New System.Drawing.Size(210, 22)
        Me.TxtNrDzialki.TabIndex = 34
        Me.TxtNrDzialki.Tag = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(350, 296)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 17)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Data oddania"
        '
        'TxtDataOddania
        '
        Me.TxtDataOddania.Location = New System.Drawing.Point(350, 316)
        Me.TxtDataOddania.MaxLength = 10
        Me.TxtDataOddania.Name = "TxtDataOddania"
        Me.TxtDataOddania.Size = New System.Drawing.Size(98, 22)
        Me.TxtDataOddania.TabIndex = 32
        Me.TxtDataOddania.Tag = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(236, 296)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 17)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Ilość lokali"
        '
        'TxtIloscLokali
        '
        Me.TxtIloscLokali.Location = New System.Drawing.Point(236, 316)
        Me.TxtIloscLokali.MaxLength = 10
        Me.TxtIloscLokali.Name = "TxtIloscLokali"
        Me.TxtIloscLokali.Size = New System.Drawing.Size(100, 22)
        Me.TxtIloscLokali.TabIndex = 30
        Me.TxtIloscLokali.Tag = ""
        Me.TxtIloscLokali.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(126, 296)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 17)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Pow. lokali"
        '
        'TxtPowLokali
        '
        Me.TxtPowLokali.Location = New System.Drawing.Point(126, 316)
        Me.TxtPowLokali.MaxLength = 10
        Me.TxtPowLokali.Name = "TxtPowLokali"
        Me.TxtPowLokali.Size = New System.Drawing.Size(100, 22)
        Me.TxtPowLokali.TabIndex = 28
        Me.TxtPowLokali.Tag = ""
        Me.TxtPowLokali.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 296)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 17)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Pow. użytkowa"
        '
        'TxtPowUzytkowa
        '
        Me.TxtPowUzytkowa.Location = New System.Drawing.Point(14, 316)
        Me.TxtPowUzytkowa.MaxLength = 10
        Me.TxtPowUzytkowa.Name = "TxtPowUzytkowa"
        Me.TxtPowUzytkowa.Size = New System.Drawing.Size(100, 22)
        Me.TxtPowUzytkowa.TabIndex = 26
        Me.TxtPowUzytkowa.Tag = ""
        Me.TxtPowUzytkowa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblSlownik
        '
        Me.LblSlownik.AutoSize = True
        Me.LblSlownik.Location = New System.Drawing.Point(14, 177)
        Me.LblSlownik.Name = "LblSlownik"
        Me.LblSlownik.Size = New System.Drawing.Size(194, 17)
        Me.LblSlownik.TabIndex = 25
        Me.LblSlownik.Text = "Słownik właścicieli / najemców"
        '
        'CboSlownik
        '
        Me.CboSlownik.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSlownik.Location = New System.Drawing.Point(14, 198)
        Me.CboSlownik.Name = "CboSlownik"
        Me.CboSlownik.Size = New System.Drawing.Size(322, 24)
        Me.CboSlownik.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(355, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 17)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Kod i poczta"
        '
        'TxtPoczta
        '
        Me.TxtPoczta.Location = New System.Drawing.Point(355, 143)
        Me.TxtPoczta.MaxLength = 100
        Me.TxtPoczta.Name = "TxtPoczta"
        Me.TxtPoczta.Size = New System.Drawing.Size(317, 22)
        Me.TxtPoczta.TabIndex = 5
        Me.TxtPoczta.Tag = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 17)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Ulica i nr"
        '
        'TxtUlica
        '
        Me.TxtUlica.Location = New System.Drawing.Point(14, 143)
        Me.TxtUlica.MaxLength = 100
        Me.TxtUlica.Name = "TxtUlica"
        Me.TxtUlica.Size = New System.Drawing.Size(322, 22)
        Me.TxtUlica.TabIndex = 4
        Me.TxtUlica.Tag = ""
        '
        'LblNieruchomosc
        '
        Me.LblNieruchomosc.AutoSize = True
        Me.LblNieruchomosc.Location = New System.Drawing.Point(355, 72)
        Me.LblNieruchomosc.Name = "LblNieruchomosc"
        Me.LblNieruchomosc.Size = New System.Drawing.Size(98, 17)
        Me.LblNieruchomosc.TabIndex = 19
        Me.LblNieruchomosc.Text = "Nieruchomość"
        '
        'CboNieruchomosc
        '
        Me.CboNieruchomosc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboNieruchomosc.Location = New System.Drawing.Point(355, 92)
        Me.CboNieruchomosc.Name = "CboNieruchomosc"
        Me.CboNieruchomosc.Size = New System.Drawing.Size(317, 24)
        Me.CboNieruchomosc.TabIndex = 3
        '
        'LblOsiedle
        '
        Me.LblOsiedle.AutoSize = True
        Me.LblOsiedle.Location = New System.Drawing.Point(14, 72)
        Me.LblOsiedle.Name = "LblOsiedle"
        Me.LblOsiedle.Size = New System.Drawing.Size(56, 17)
        Me.LblOsiedle.TabIndex = 18
        Me.LblOsiedle.Text = "Osiedle"
        '
        'CboOsiedle
        '
        Me.CboOsiedle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOsiedle.Location = New System.Drawing.Point(14, 92)
        Me.CboOsiedle.Name = "CboOsiedle"
        Me.CboOsiedle.Size = New System.Drawing.Size(322, 24)
        Me.CboOsiedle.TabIndex = 2
        '
        'LblSort
        '
        Me.LblSort.AutoSize = True
        Me.LblSort.Location = New System.Drawing.Point(595, 22)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(69, 17)
        Me.LblSort.TabIndex = 5
        Me.LblSort.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(595, 42)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(77, 22)
        Me.TxtSort.TabIndex = 1
        Me.TxtSort.Tag = ""
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(14, 23)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 14)
        Me.LblNazwa.TabIndex = 1
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 42)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(575, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "")
        Me.ImgListTBar.Images.SetKeyName(1, "")
        Me.ImgListTBar.Images.SetKeyName(2, "")
        Me.ImgListTBar.Images.SetKeyName(3, "")
        Me.ImgListTBar.Images.SetKeyName(4, "")
        Me.ImgListTBar.Images.SetKeyName(5, "New16.ico")
        '
        'GBoxDekrety
        '
        Me.GBoxDekrety.Controls.Add(Me.PnlListVDekrety)
        Me.GBoxDekrety.Controls.Add(Me.PnlTbar)
        Me.GBoxDekrety.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxDekrety.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDekrety.Name = "GBoxDekrety"
        Me.GBoxDekrety.Size = New System.Drawing.Size(697, 348)
        Me.GBoxDekrety.TabIndex = 106
        Me.GBoxDekrety.TabStop = False
        Me.GBoxDekrety.Text = "Sposób księgowania dokumentów czynszowych"
        '
        'PnlListVDekrety
        '
        Me.PnlListVDekrety.Controls.Add(Me.ListVDekretySkladnikow)
        Me.PnlListVDekrety.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListVDekrety.Location = New System.Drawing.Point(3, 50)
        Me.PnlListVDekrety.Name = "PnlListVDekrety"
        Me.PnlListVDekrety.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.PnlListVDekrety.Size = New System.Drawing.Size(691, 295)
        Me.PnlListVDekrety.TabIndex = 1
        '
        'ListVDekretySkladnikow
        '
        Me.ListVDekretySkladnikow.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwaSkladnika, Me.CHNrKontaWn, Me.CHNrKontaMaNetto, Me.CHNrKontaMaVat})
        Me.ListVDekretySkladnikow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVDekretySkladnikow.HideSelection = False
        Me.ListVDekretySkladnikow.Location = New System.Drawing.Point(8, 0)
        Me.ListVDekretySkladnikow.MultiSelect = False
        Me.ListVDekretySkladnikow.Name = "ListVDekretySkladnikow"
        Me.ListVDekretySkladnikow.Size = New System.Drawing.Size(675, 295)
        Me.ListVDekretySkladnikow.SmallImageList = Me.ImgListV
        Me.ListVDekretySkladnikow.TabIndex = 7
        Me.ListVDekretySkladnikow.UseCompatibleStateImageBehavior = False
        Me.ListVDekretySkladnikow.View = System.Windows.Forms.View.Details
        '
        'CHNazwaSkladnika
        '
        Me.CHNazwaSkladnika.Text = "Nazwa składnika"
        Me.CHNazwaSkladnika.Width = 150
        '
        'CHNrKontaWn
        '
        Me.CHNrKontaWn.Text = "Nr konta WN (brutto)"
        Me.CHNrKontaWn.Width = 125
        '
        'CHNrKontaMaNetto
        '
        Me.CHNrKontaMaNetto.Text = "Nr konta MA (netto)"
        Me.CHNrKontaMaNetto.Width = 125
        '
        'CHNrKontaMaVat
        '
        Me.CHNrKontaMaVat.Text = "Nr konta MA (vat)"
        Me.CHNrKontaMaVat.Width = 125
        '
        'PnlTbar
        '
        Me.PnlTbar.Controls.Add(Me.TBar)
        Me.PnlTbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTbar.Location = New System.Drawing.Point(3, 18)
        Me.PnlTbar.Name = "PnlTbar"
        Me.PnlTbar.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.PnlTbar.Size = New System.Drawing.Size(691, 32)
        Me.PnlTbar.TabIndex = 0
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarRefresh, Me.TBarSep01, Me.TBarBtNew, Me.TBarBtOpen, Me.TBarSep02, Me.TBarBtDelete, Me.TBarSep03, Me.TBarEwidencjaKs, Me.TBarEwidencjaPoza})
        Me.TBar.Divider = False
        Me.TBar.DropDownArrows = True
        Me.TBar.ImageList = Me.ImgListTBar
        Me.TBar.Location = New System.Drawing.Point(10, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = True
        Me.TBar.Size = New System.Drawing.Size(681, 26)
        Me.TBar.TabIndex = 0
        '
        'TBarRefresh
        '
        Me.TBarRefresh.ImageIndex = 0
        Me.TBarRefresh.Name = "TBarRefresh"
        Me.TBarRefresh.Tag = "REFRESH"
        Me.TBarRefresh.ToolTipText = "Odbuduj listę składników"
        '
        'TBarSep01
        '
        Me.TBarSep01.Name = "TBarSep01"
        Me.TBarSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtNew
        '
        Me.TBarBtNew.ImageIndex = 5
        Me.TBarBtNew.Name = "TBarBtNew"
        Me.TBarBtNew.Tag = "NEW"
        Me.TBarBtNew.ToolTipText = "Dodaj składnik"
        '
        'TBarBtOpen
        '
        Me.TBarBtOpen.ImageIndex = 1
        Me.TBarBtOpen.Name = "TBarBtOpen"
        Me.TBarBtOpen.Tag = "OPEN"
        Me.TBarBtOpen.ToolTipText = "Edycja składnika"
        '
        'TBarSep02
        '
        Me.TBarSep02.Name = "TBarSep02"
        Me.TBarSep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtDelete
        '
        Me.TBarBtDelete.ImageIndex = 4
        Me.TBarBtDelete.Name = "TBarBtDelete"
        Me.TBarBtDelete.Tag = "DELETE"
        '
        'TBarSep03
        '
        Me.TBarSep03.Name = "TBarSep03"
        Me.TBarSep03.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarEwidencjaKs
        '
        Me.TBarEwidencjaKs.ImageIndex = 2
        Me.TBarEwidencjaKs.Name = "TBarEwidencjaKs"
        Me.TBarEwidencjaKs.Pushed = True
        Me.TBarEwidencjaKs.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBarEwidencjaKs.Tag = "EWIDENCJAKS"
        Me.TBarEwidencjaKs.ToolTipText = "Ewidencja księgowa"
        '
        'TBarEwidencjaPoza
        '
        Me.TBarEwidencjaPoza.ImageIndex = 3
        Me.TBarEwidencjaPoza.Name = "TBarEwidencjaPoza"
        Me.TBarEwidencjaPoza.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TBarEwidencjaPoza.Tag = "EWIDENCJAPOZA"
        Me.TBarEwidencjaPoza.ToolTipText = "Ewidencja pozaksięgowa"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabOgolne)
        Me.TabControl1.Controls.Add(Me.TabKsiegi)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(705, 467)
        Me.TabControl1.TabIndex = 107
        '
        'TabOgolne
        '
        Me.TabOgolne.Controls.Add(Me.GBoxOgolne)
        Me.TabOgolne.Location = New System.Drawing.Point(4, 25)
        Me.TabOgolne.Name = "TabOgolne"
        Me.TabOgolne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOgolne.Size = New System.Drawing.Size(697, 438)
        Me.TabOgolne.TabIndex = 0
        Me.TabOgolne.Text = "Ogólne"
        Me.TabOgolne.UseVisualStyleBackColor = True
        '
        'TabKsiegi
        '
        Me.TabKsiegi.Controls.Add(Me.PnlKsiegiDekrety)
        Me.TabKsiegi.Controls.Add(Me.PnlKsiegiTop)
        Me.TabKsiegi.Location = New System.Drawing.Point(4, 25)
        Me.TabKsiegi.Name = "TabKsiegi"
        Me.TabKsiegi.Size = New System.Drawing.Size(697, 438)
        Me.TabKsiegi.TabIndex = 2
        Me.TabKsiegi.Text = "Księgowość"
        Me.TabKsiegi.UseVisualStyleBackColor = True
        '
        'PnlKsiegiDekrety
        '
        Me.PnlKsiegiDekrety.Controls.Add(Me.GBoxDekrety)
        Me.PnlKsiegiDekrety.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlKsiegiDekrety.Location = New System.Drawing.Point(0, 90)
        Me.PnlKsiegiDekrety.Name = "PnlKsiegiDekrety"
        Me.PnlKsiegiDekrety.Size = New System.Drawing.Size(697, 348)
        Me.PnlKsiegiDekrety.TabIndex = 109
        '
        'PnlKsiegiTop
        '
        Me.PnlKsiegiTop.Controls.Add(Me.GBoxKsiegiTop)
        Me.PnlKsiegiTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlKsiegiTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlKsiegiTop.Name = "PnlKsiegiTop"
        Me.PnlKsiegiTop.Size = New System.Drawing.Size(697, 90)
        Me.PnlKsiegiTop.TabIndex = 108
        '
        'GBoxKsiegiTop
        '
        Me.GBoxKsiegiTop.Controls.Add(Me.LblWrKluczaKosztow)
        Me.GBoxKsiegiTop.Controls.Add(Me.TxtWrKluczaKosztow)
        Me.GBoxKsiegiTop.Controls.Add(Me.LblNrEw)
        Me.GBoxKsiegiTop.Controls.Add(Me.TxtNrEw)
        Me.GBoxKsiegiTop.Controls.Add(Me.CboSposobKsiegowania)
        Me.GBoxKsiegiTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxKsiegiTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxKsiegiTop.Name = "GBoxKsiegiTop"
        Me.GBoxKsiegiTop.Size = New System.Drawing.Size(697, 90)
        Me.GBoxKsiegiTop.TabIndex = 107
        Me.GBoxKsiegiTop.TabStop = False
        Me.GBoxKsiegiTop.Text = "Dokumenty księguj w ewidencji"
        '
        'LblNrEw
        '
        Me.LblNrEw.AutoSize = True
        Me.LblNrEw.Location = New System.Drawing.Point(344, 27)
        Me.LblNrEw.Name = "LblNrEw"
        Me.LblNrEw.Size = New System.Drawing.Size(118, 17)
        Me.LblNrEw.TabIndex = 31
        Me.LblNrEw.Text = "Nr konta ks. 2XX:"
        Me.LblNrEw.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNrEw
        '
        Me.TxtNrEw.Location = New System.Drawing.Point(347, 47)
        Me.TxtNrEw.MaxLength = 10
        Me.TxtNrEw.Name = "TxtNrEw"
        Me.TxtNrEw.Size = New System.Drawing.Size(102, 22)
        Me.TxtNrEw.TabIndex = 30
        Me.TxtNrEw.Tag = ""
        '
        'CboSposobKsiegowania
        '
        Me.CboSposobKsiegowania.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposobKsiegowania.Location = New System.Drawing.Point(11, 47)
        Me.CboSposobKsiegowania.Name = "CboSposobKsiegowania"
        Me.CboSposobKsiegowania.Size = New System.Drawing.Size(315, 24)
        Me.CboSposobKsiegowania.TabIndex = 28
        '
        'LblWrKluczaKosztow
        '
        Me.LblWrKluczaKosztow.AutoSize = True
        Me.LblWrKluczaKosztow.Location = New System.Drawing.Point(468, 27)
        Me.LblWrKluczaKosztow.Name = "LblWrKluczaKosztow"
        Me.LblWrKluczaKosztow.Size = New System.Drawing.Size(140, 17)
        Me.LblWrKluczaKosztow.TabIndex = 33
        Me.LblWrKluczaKosztow.Text = "Wart. klucza kosztów"
        '
        'TxtWrKluczaKosztow
        '
        Me.TxtWrKluczaKosztow.Location = New System.Drawing.Point(468, 47)
        Me.TxtWrKluczaKosztow.MaxLength = 12
        Me.TxtWrKluczaKosztow.Name = "TxtWrKluczaKosztow"
        Me.TxtWrKluczaKosztow.Size = New System.Drawing.Size(140, 22)
        Me.TxtWrKluczaKosztow.TabIndex = 32
        Me.TxtWrKluczaKosztow.Tag = ""
        Me.TxtWrKluczaKosztow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmBudynek
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(705, 504)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBudynek"
        Me.Text = "Budynek"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxOgolne.ResumeLayout(False)
        Me.GBoxOgolne.PerformLayout()
        Me.GBoxDekrety.ResumeLayout(False)
        Me.PnlListVDekrety.ResumeLayout(False)
        Me.PnlTbar.ResumeLayout(False)
        Me.PnlTbar.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabOgolne.ResumeLayout(False)
        Me.TabKsiegi.ResumeLayout(False)
        Me.PnlKsiegiDekrety.ResumeLayout(False)
        Me.PnlKsiegiTop.ResumeLayout(False)
        Me.GBoxKsiegiTop.ResumeLayout(False)
        Me.GBoxKsiegiTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
