<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTypDokumentuCzynszowego
	Inherits torlerel.frmBaseDbItem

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
	Friend WithEvents GBoxOgolne As System.Windows.Forms.GroupBox
	Friend WithEvents CboTyp As System.Windows.Forms.ComboBox
	Friend WithEvents LblTyp As System.Windows.Forms.Label
	Friend WithEvents ChkZaliczka As System.Windows.Forms.CheckBox
	Friend WithEvents TxtDniTerminuPlatnosci As System.Windows.Forms.TextBox
	Friend WithEvents LblDniTerminuPlatnosci As System.Windows.Forms.Label
	Friend WithEvents ChkRejestrVat As System.Windows.Forms.CheckBox
	Friend WithEvents ChkRejestrdokumentow As System.Windows.Forms.CheckBox
	Friend WithEvents CboRejestrVat As System.Windows.Forms.ComboBox
	Friend WithEvents LblSymbol As System.Windows.Forms.Label
	Friend WithEvents TxtSymbol As System.Windows.Forms.TextBox
	Friend WithEvents CboRejestrDokumentow As System.Windows.Forms.ComboBox
	Friend WithEvents LblNazwa As System.Windows.Forms.Label
	Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
	Friend WithEvents ChkAutoNumer As System.Windows.Forms.CheckBox
	Friend WithEvents CboSposobZaplaty As System.Windows.Forms.ComboBox
	Friend WithEvents LblSposobZaplaty As System.Windows.Forms.Label
	Friend WithEvents LblCenaOd As System.Windows.Forms.Label
	Friend WithEvents CboVatOd As System.Windows.Forms.ComboBox
	Friend WithEvents ChkTypDokumentuPoza As System.Windows.Forms.CheckBox
	Friend WithEvents CboVatOkres As System.Windows.Forms.ComboBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents TxtSymbolRejestruEksport As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents TxtDopisek As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Tab As System.Windows.Forms.TabControl
	Friend WithEvents TabOgolne As System.Windows.Forms.TabPage
	Friend WithEvents TabInne As System.Windows.Forms.TabPage
	Friend WithEvents GBoxInne As System.Windows.Forms.GroupBox
	Friend WithEvents LblJpk_V7_TypDokumentu As System.Windows.Forms.Label
	Friend WithEvents CboJPK_TypDokumentu As System.Windows.Forms.ComboBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents TxtSort As System.Windows.Forms.TextBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents CboZnacznikKsef As System.Windows.Forms.ComboBox
	Friend WithEvents LblZnacznikKsefOpis As System.Windows.Forms.Label
	Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
	Friend WithEvents LblTypDokumentuKsefOpis As System.Windows.Forms.Label
	Friend WithEvents ChkKsef As System.Windows.Forms.CheckBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents CboKsiegiOkres As System.Windows.Forms.ComboBox
	Friend WithEvents CboTypyDokumentowPoza As ComboBox
	Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTypDokumentuCzynszowego))
        Me.GBoxOgolne = New System.Windows.Forms.GroupBox()
        Me.ChkKsef = New System.Windows.Forms.CheckBox()
        Me.LblTypDokumentuKsefOpis = New System.Windows.Forms.Label()
        Me.LblZnacznikKsefOpis = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CboZnacznikKsef = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.CboVatOkres = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkTypDokumentuPoza = New System.Windows.Forms.CheckBox()
        Me.CboTypyDokumentowPoza = New System.Windows.Forms.ComboBox()
        Me.LblCenaOd = New System.Windows.Forms.Label()
        Me.CboVatOd = New System.Windows.Forms.ComboBox()
        Me.CboSposobZaplaty = New System.Windows.Forms.ComboBox()
        Me.LblSposobZaplaty = New System.Windows.Forms.Label()
        Me.ChkAutoNumer = New System.Windows.Forms.CheckBox()
        Me.CboTyp = New System.Windows.Forms.ComboBox()
        Me.LblTyp = New System.Windows.Forms.Label()
        Me.ChkZaliczka = New System.Windows.Forms.CheckBox()
        Me.TxtDniTerminuPlatnosci = New System.Windows.Forms.TextBox()
        Me.LblDniTerminuPlatnosci = New System.Windows.Forms.Label()
        Me.ChkRejestrVat = New System.Windows.Forms.CheckBox()
        Me.ChkRejestrdokumentow = New System.Windows.Forms.CheckBox()
        Me.CboRejestrVat = New System.Windows.Forms.ComboBox()
        Me.LblSymbol = New System.Windows.Forms.Label()
        Me.TxtSymbol = New System.Windows.Forms.TextBox()
        Me.CboRejestrDokumentow = New System.Windows.Forms.ComboBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtSymbolRejestruEksport = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDopisek = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabOgolne = New System.Windows.Forms.TabPage()
        Me.TabInne = New System.Windows.Forms.TabPage()
        Me.GBoxInne = New System.Windows.Forms.GroupBox()
        Me.LblJpk_V7_TypDokumentu = New System.Windows.Forms.Label()
        Me.CboJPK_TypDokumentu = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CboKsiegiOkres = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxOgolne.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabOgolne.SuspendLayout()
        Me.TabInne.SuspendLayout()
        Me.GBoxInne.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(512, 623)
        '
        'GBoxOgolne
        '
        Me.GBoxOgolne.Controls.Add(Me.Label6)
        Me.GBoxOgolne.Controls.Add(Me.CboKsiegiOkres)
        Me.GBoxOgolne.Controls.Add(Me.ChkKsef)
        Me.GBoxOgolne.Controls.Add(Me.LblTypDokumentuKsefOpis)
        Me.GBoxOgolne.Controls.Add(Me.LblZnacznikKsefOpis)
        Me.GBoxOgolne.Controls.Add(Me.Label5)
        Me.GBoxOgolne.Controls.Add(Me.CboZnacznikKsef)
        Me.GBoxOgolne.Controls.Add(Me.Label4)
        Me.GBoxOgolne.Controls.Add(Me.TxtSort)
        Me.GBoxOgolne.Controls.Add(Me.CboVatOkres)
        Me.GBoxOgolne.Controls.Add(Me.Label1)
        Me.GBoxOgolne.Controls.Add(Me.ChkTypDokumentuPoza)
        Me.GBoxOgolne.Controls.Add(Me.CboTypyDokumentowPoza)
        Me.GBoxOgolne.Controls.Add(Me.LblCenaOd)
        Me.GBoxOgolne.Controls.Add(Me.CboVatOd)
        Me.GBoxOgolne.Controls.Add(Me.CboSposobZaplaty)
        Me.GBoxOgolne.Controls.Add(Me.LblSposobZaplaty)
        Me.GBoxOgolne.Controls.Add(Me.ChkAutoNumer)
        Me.GBoxOgolne.Controls.Add(Me.CboTyp)
        Me.GBoxOgolne.Controls.Add(Me.LblTyp)
        Me.GBoxOgolne.Controls.Add(Me.ChkZaliczka)
        Me.GBoxOgolne.Controls.Add(Me.TxtDniTerminuPlatnosci)
        Me.GBoxOgolne.Controls.Add(Me.LblDniTerminuPlatnosci)
        Me.GBoxOgolne.Controls.Add(Me.ChkRejestrVat)
        Me.GBoxOgolne.Controls.Add(Me.ChkRejestrdokumentow)
        Me.GBoxOgolne.Controls.Add(Me.CboRejestrVat)
        Me.GBoxOgolne.Controls.Add(Me.LblSymbol)
        Me.GBoxOgolne.Controls.Add(Me.TxtSymbol)
        Me.GBoxOgolne.Controls.Add(Me.CboRejestrDokumentow)
        Me.GBoxOgolne.Controls.Add(Me.LblNazwa)
        Me.GBoxOgolne.Controls.Add(Me.TxtNazwa)
        Me.GBoxOgolne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOgolne.Location = New System.Drawing.Point(3, 3)
        Me.GBoxOgolne.Name = "GBoxOgolne"
        Me.GBoxOgolne.Size = New System.Drawing.Size(498, 588)
        Me.GBoxOgolne.TabIndex = 1
        Me.GBoxOgolne.TabStop = False
        '
        'ChkKsef
        '
        Me.ChkKsef.AutoSize = True
        Me.ChkKsef.Location = New System.Drawing.Point(14, 126)
        Me.ChkKsef.Name = "ChkKsef"
        Me.ChkKsef.Size = New System.Drawing.Size(119, 20)
        Me.ChkKsef.TabIndex = 43
        Me.ChkKsef.Text = "Dokument Ksef"
        '
        'LblTypDokumentuKsefOpis
        '
        Me.LblTypDokumentuKsefOpis.Location = New System.Drawing.Point(139, 127)
        Me.LblTypDokumentuKsefOpis.Name = "LblTypDokumentuKsefOpis"
        Me.LblTypDokumentuKsefOpis.Size = New System.Drawing.Size(339, 60)
        Me.LblTypDokumentuKsefOpis.TabIndex = 42
        Me.LblTypDokumentuKsefOpis.Text = "Dokument nie Ksef"
        '
        'LblZnacznikKsefOpis
        '
        Me.LblZnacznikKsefOpis.Location = New System.Drawing.Point(139, 188)
        Me.LblZnacznikKsefOpis.Name = "LblZnacznikKsefOpis"
        Me.LblZnacznikKsefOpis.Size = New System.Drawing.Size(316, 54)
        Me.LblZnacznikKsefOpis.TabIndex = 37
        Me.LblZnacznikKsefOpis.Text = "Nr Ksef"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 188)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 16)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Ozn. JPK_VAT(3) - "
        '
        'CboZnacznikKsef
        '
        Me.CboZnacznikKsef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZnacznikKsef.Location = New System.Drawing.Point(14, 209)
        Me.CboZnacznikKsef.Name = "CboZnacznikKsef"
        Me.CboZnacznikKsef.Size = New System.Drawing.Size(119, 24)
        Me.CboZnacznikKsef.TabIndex = 35
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(409, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(408, 37)
        Me.TxtSort.MaxLength = 4
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(70, 22)
        Me.TxtSort.TabIndex = 2
        Me.TxtSort.Tag = ""
        Me.TxtSort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboVatOkres
        '
        Me.CboVatOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVatOkres.Location = New System.Drawing.Point(14, 405)
        Me.CboVatOkres.Name = "CboVatOkres"
        Me.CboVatOkres.Size = New System.Drawing.Size(229, 24)
        Me.CboVatOkres.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 383)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Do rejestru vat wprowadź zgodnie z"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkTypDokumentuPoza
        '
        Me.ChkTypDokumentuPoza.AutoSize = True
        Me.ChkTypDokumentuPoza.Location = New System.Drawing.Point(249, 382)
        Me.ChkTypDokumentuPoza.Name = "ChkTypDokumentuPoza"
        Me.ChkTypDokumentuPoza.Size = New System.Drawing.Size(229, 20)
        Me.ChkTypDokumentuPoza.TabIndex = 6
        Me.ChkTypDokumentuPoza.Text = "Typ dokumentu pozaksięgowego"
        '
        'CboTypyDokumentowPoza
        '
        Me.CboTypyDokumentowPoza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypyDokumentowPoza.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboTypyDokumentowPoza.Location = New System.Drawing.Point(249, 405)
        Me.CboTypyDokumentowPoza.Name = "CboTypyDokumentowPoza"
        Me.CboTypyDokumentowPoza.Size = New System.Drawing.Size(229, 24)
        Me.CboTypyDokumentowPoza.TabIndex = 7
        '
        'LblCenaOd
        '
        Me.LblCenaOd.AutoSize = True
        Me.LblCenaOd.Location = New System.Drawing.Point(264, 70)
        Me.LblCenaOd.Name = "LblCenaOd"
        Me.LblCenaOd.Size = New System.Drawing.Size(119, 16)
        Me.LblCenaOd.TabIndex = 28
        Me.LblCenaOd.Text = "Wartość vat licz od"
        Me.LblCenaOd.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboVatOd
        '
        Me.CboVatOd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVatOd.Location = New System.Drawing.Point(264, 92)
        Me.CboVatOd.Name = "CboVatOd"
        Me.CboVatOd.Size = New System.Drawing.Size(214, 24)
        Me.CboVatOd.TabIndex = 3
        '
        'CboSposobZaplaty
        '
        Me.CboSposobZaplaty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposobZaplaty.Location = New System.Drawing.Point(249, 472)
        Me.CboSposobZaplaty.Name = "CboSposobZaplaty"
        Me.CboSposobZaplaty.Size = New System.Drawing.Size(229, 24)
        Me.CboSposobZaplaty.TabIndex = 11
        '
        'LblSposobZaplaty
        '
        Me.LblSposobZaplaty.AutoSize = True
        Me.LblSposobZaplaty.Location = New System.Drawing.Point(246, 451)
        Me.LblSposobZaplaty.Name = "LblSposobZaplaty"
        Me.LblSposobZaplaty.Size = New System.Drawing.Size(104, 16)
        Me.LblSposobZaplaty.TabIndex = 26
        Me.LblSposobZaplaty.Text = "Sposób zapłaty"
        Me.LblSposobZaplaty.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkAutoNumer
        '
        Me.ChkAutoNumer.Location = New System.Drawing.Point(177, 510)
        Me.ChkAutoNumer.Name = "ChkAutoNumer"
        Me.ChkAutoNumer.Size = New System.Drawing.Size(278, 23)
        Me.ChkAutoNumer.TabIndex = 13
        Me.ChkAutoNumer.Text = "Automatyczna numeracja dokumentów"
        '
        'CboTyp
        '
        Me.CboTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTyp.Location = New System.Drawing.Point(14, 92)
        Me.CboTyp.Name = "CboTyp"
        Me.CboTyp.Size = New System.Drawing.Size(229, 24)
        Me.CboTyp.TabIndex = 2
        '
        'LblTyp
        '
        Me.LblTyp.AutoSize = True
        Me.LblTyp.Location = New System.Drawing.Point(14, 70)
        Me.LblTyp.Name = "LblTyp"
        Me.LblTyp.Size = New System.Drawing.Size(119, 16)
        Me.LblTyp.TabIndex = 23
        Me.LblTyp.Text = "Rodzaj dokumentu"
        Me.LblTyp.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkZaliczka
        '
        Me.ChkZaliczka.Location = New System.Drawing.Point(14, 510)
        Me.ChkZaliczka.Name = "ChkZaliczka"
        Me.ChkZaliczka.Size = New System.Drawing.Size(149, 23)
        Me.ChkZaliczka.TabIndex = 12
        Me.ChkZaliczka.Text = "Dokument zaliczki"
        '
        'TxtDniTerminuPlatnosci
        '
        Me.TxtDniTerminuPlatnosci.Location = New System.Drawing.Point(14, 472)
        Me.TxtDniTerminuPlatnosci.MaxLength = 3
        Me.TxtDniTerminuPlatnosci.Name = "TxtDniTerminuPlatnosci"
        Me.TxtDniTerminuPlatnosci.Size = New System.Drawing.Size(229, 22)
        Me.TxtDniTerminuPlatnosci.TabIndex = 10
        Me.TxtDniTerminuPlatnosci.Tag = ""
        Me.TxtDniTerminuPlatnosci.Text = "30"
        Me.TxtDniTerminuPlatnosci.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblDniTerminuPlatnosci
        '
        Me.LblDniTerminuPlatnosci.AutoSize = True
        Me.LblDniTerminuPlatnosci.Location = New System.Drawing.Point(14, 451)
        Me.LblDniTerminuPlatnosci.Name = "LblDniTerminuPlatnosci"
        Me.LblDniTerminuPlatnosci.Size = New System.Drawing.Size(111, 16)
        Me.LblDniTerminuPlatnosci.TabIndex = 22
        Me.LblDniTerminuPlatnosci.Text = "Dni terminu płatn."
        Me.LblDniTerminuPlatnosci.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkRejestrVat
        '
        Me.ChkRejestrVat.AutoSize = True
        Me.ChkRejestrVat.Location = New System.Drawing.Point(14, 322)
        Me.ChkRejestrVat.Name = "ChkRejestrVat"
        Me.ChkRejestrVat.Size = New System.Drawing.Size(382, 20)
        Me.ChkRejestrVat.TabIndex = 8
        Me.ChkRejestrVat.Text = "Każdy dokument wprowadź odrębną pozycją do rejestru vat"
        '
        'ChkRejestrdokumentow
        '
        Me.ChkRejestrdokumentow.AutoSize = True
        Me.ChkRejestrdokumentow.Location = New System.Drawing.Point(14, 258)
        Me.ChkRejestrdokumentow.Name = "ChkRejestrdokumentow"
        Me.ChkRejestrdokumentow.Size = New System.Drawing.Size(188, 20)
        Me.ChkRejestrdokumentow.TabIndex = 4
        Me.ChkRejestrdokumentow.Text = "Księguj w rejestrze dok. ks."
        '
        'CboRejestrVat
        '
        Me.CboRejestrVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrVat.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboRejestrVat.Location = New System.Drawing.Point(14, 345)
        Me.CboRejestrVat.Name = "CboRejestrVat"
        Me.CboRejestrVat.Size = New System.Drawing.Size(464, 24)
        Me.CboRejestrVat.TabIndex = 9
        '
        'LblSymbol
        '
        Me.LblSymbol.AutoSize = True
        Me.LblSymbol.Location = New System.Drawing.Point(14, 18)
        Me.LblSymbol.Name = "LblSymbol"
        Me.LblSymbol.Size = New System.Drawing.Size(53, 16)
        Me.LblSymbol.TabIndex = 17
        Me.LblSymbol.Text = "Symbol"
        '
        'TxtSymbol
        '
        Me.TxtSymbol.Location = New System.Drawing.Point(14, 37)
        Me.TxtSymbol.MaxLength = 3
        Me.TxtSymbol.Name = "TxtSymbol"
        Me.TxtSymbol.Size = New System.Drawing.Size(58, 22)
        Me.TxtSymbol.TabIndex = 0
        Me.TxtSymbol.Tag = ""
        '
        'CboRejestrDokumentow
        '
        Me.CboRejestrDokumentow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrDokumentow.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboRejestrDokumentow.Location = New System.Drawing.Point(14, 281)
        Me.CboRejestrDokumentow.Name = "CboRejestrDokumentow"
        Me.CboRejestrDokumentow.Size = New System.Drawing.Size(229, 24)
        Me.CboRejestrDokumentow.TabIndex = 5
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(82, 18)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(48, 16)
        Me.LblNazwa.TabIndex = 13
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(82, 37)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(297, 22)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'TxtSymbolRejestruEksport
        '
        Me.TxtSymbolRejestruEksport.Location = New System.Drawing.Point(14, 228)
        Me.TxtSymbolRejestruEksport.MaxLength = 3
        Me.TxtSymbolRejestruEksport.Name = "TxtSymbolRejestruEksport"
        Me.TxtSymbolRejestruEksport.Size = New System.Drawing.Size(58, 22)
        Me.TxtSymbolRejestruEksport.TabIndex = 32
        Me.TxtSymbolRejestruEksport.Tag = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(401, 16)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Symbol rejestru systemu docelowego przy eksporcie dokumentów"
        '
        'TxtDopisek
        '
        Me.TxtDopisek.AcceptsReturn = True
        Me.TxtDopisek.Location = New System.Drawing.Point(14, 39)
        Me.TxtDopisek.MaxLength = 1000
        Me.TxtDopisek.Multiline = True
        Me.TxtDopisek.Name = "TxtDopisek"
        Me.TxtDopisek.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtDopisek.Size = New System.Drawing.Size(441, 147)
        Me.TxtDopisek.TabIndex = 33
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 16)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Dopisek na rachunku"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabOgolne)
        Me.Tab.Controls.Add(Me.TabInne)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(512, 623)
        Me.Tab.TabIndex = 2
        '
        'TabOgolne
        '
        Me.TabOgolne.Controls.Add(Me.GBoxOgolne)
        Me.TabOgolne.Location = New System.Drawing.Point(4, 25)
        Me.TabOgolne.Name = "TabOgolne"
        Me.TabOgolne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOgolne.Size = New System.Drawing.Size(504, 594)
        Me.TabOgolne.TabIndex = 0
        Me.TabOgolne.Text = "Ogólne"
        Me.TabOgolne.UseVisualStyleBackColor = True
        '
        'TabInne
        '
        Me.TabInne.Controls.Add(Me.GBoxInne)
        Me.TabInne.Location = New System.Drawing.Point(4, 25)
        Me.TabInne.Name = "TabInne"
        Me.TabInne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabInne.Size = New System.Drawing.Size(504, 594)
        Me.TabInne.TabIndex = 1
        Me.TabInne.Text = "Inne"
        Me.TabInne.UseVisualStyleBackColor = True
        '
        'GBoxInne
        '
        Me.GBoxInne.Controls.Add(Me.LblJpk_V7_TypDokumentu)
        Me.GBoxInne.Controls.Add(Me.CboJPK_TypDokumentu)
        Me.GBoxInne.Controls.Add(Me.Label3)
        Me.GBoxInne.Controls.Add(Me.TxtDopisek)
        Me.GBoxInne.Controls.Add(Me.Label2)
        Me.GBoxInne.Controls.Add(Me.TxtSymbolRejestruEksport)
        Me.GBoxInne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxInne.Location = New System.Drawing.Point(3, 3)
        Me.GBoxInne.Name = "GBoxInne"
        Me.GBoxInne.Size = New System.Drawing.Size(498, 588)
        Me.GBoxInne.TabIndex = 0
        Me.GBoxInne.TabStop = False
        '
        'LblJpk_V7_TypDokumentu
        '
        Me.LblJpk_V7_TypDokumentu.AutoSize = True
        Me.LblJpk_V7_TypDokumentu.Location = New System.Drawing.Point(14, 275)
        Me.LblJpk_V7_TypDokumentu.Name = "LblJpk_V7_TypDokumentu"
        Me.LblJpk_V7_TypDokumentu.Size = New System.Drawing.Size(154, 16)
        Me.LblJpk_V7_TypDokumentu.TabIndex = 36
        Me.LblJpk_V7_TypDokumentu.Text = "Typ dokumentu (JPK V7)"
        '
        'CboJPK_TypDokumentu
        '
        Me.CboJPK_TypDokumentu.Items.AddRange(New Object() {"", "RO", "WEW", "FP"})
        Me.CboJPK_TypDokumentu.Location = New System.Drawing.Point(14, 296)
        Me.CboJPK_TypDokumentu.Name = "CboJPK_TypDokumentu"
        Me.CboJPK_TypDokumentu.Size = New System.Drawing.Size(106, 24)
        Me.CboJPK_TypDokumentu.TabIndex = 35
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(249, 259)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 16)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Księguj zgodnie z"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboKsiegiOkres
        '
        Me.CboKsiegiOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKsiegiOkres.Location = New System.Drawing.Point(249, 281)
        Me.CboKsiegiOkres.Name = "CboKsiegiOkres"
        Me.CboKsiegiOkres.Size = New System.Drawing.Size(229, 24)
        Me.CboKsiegiOkres.TabIndex = 44
        '
        'frmTypDokumentuCzynszowego
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(512, 660)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTypDokumentuCzynszowego"
        Me.Text = "Typ dokumentu czynszowego"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxOgolne.ResumeLayout(False)
        Me.GBoxOgolne.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.TabOgolne.ResumeLayout(False)
        Me.TabInne.ResumeLayout(False)
        Me.GBoxInne.ResumeLayout(False)
        Me.GBoxInne.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
