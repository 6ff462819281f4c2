<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDokumentSTOT
    Inherits frmBaseDbItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDokumentSTOT))
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxFill = New System.Windows.Forms.GroupBox()
        Me.BtSymbolKST = New System.Windows.Forms.Button()
        Me.ChkSchematKs = New System.Windows.Forms.CheckBox()
        Me.CboSchematKs = New System.Windows.Forms.ComboBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.BtDostawca = New System.Windows.Forms.Button()
        Me.TxtOdpisRoczny = New System.Windows.Forms.TextBox()
        Me.TxtOdpisMiesieczny = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.LblKwota = New System.Windows.Forms.Label()
        Me.TxtWrPoczPod = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.CboPodgrupaST = New System.Windows.Forms.ComboBox()
        Me.DtDataRozpAmort = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CboCzestotliwosc = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtStawkaWsp = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtStawkaKSTPodProc = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CboMetodaAmortyzacji = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtNrFabryczny = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CboMiejsceUzytkowania = New System.Windows.Forms.ComboBox()
        Me.TxtDostawca = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CboRodzajST = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtSymbolKST = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtNrInwentarzowy = New System.Windows.Forms.TextBox()
        Me.DtDataPrzDoUzytk = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.DtDataNabycia = New System.Windows.Forms.DateTimePicker()
        Me.CboSposobNabycia = New System.Windows.Forms.ComboBox()
        Me.TxtNrDokNabycia = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox()
        Me.DtDataZdarzenia = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtDataDokumentu = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtStawkaPodProc = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(586, 699)
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.PnlFill)
        Me.PnlMain.Controls.Add(Me.PnlTop)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(586, 699)
        Me.PnlMain.TabIndex = 1
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxFill)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 94)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(586, 605)
        Me.PnlFill.TabIndex = 3
        '
        'GBoxFill
        '
        Me.GBoxFill.Controls.Add(Me.Label5)
        Me.GBoxFill.Controls.Add(Me.TxtStawkaPodProc)
        Me.GBoxFill.Controls.Add(Me.BtSymbolKST)
        Me.GBoxFill.Controls.Add(Me.ChkSchematKs)
        Me.GBoxFill.Controls.Add(Me.CboSchematKs)
        Me.GBoxFill.Controls.Add(Me.TxtNazwa)
        Me.GBoxFill.Controls.Add(Me.BtDostawca)
        Me.GBoxFill.Controls.Add(Me.TxtOdpisRoczny)
        Me.GBoxFill.Controls.Add(Me.TxtOdpisMiesieczny)
        Me.GBoxFill.Controls.Add(Me.Label18)
        Me.GBoxFill.Controls.Add(Me.Label19)
        Me.GBoxFill.Controls.Add(Me.LblKwota)
        Me.GBoxFill.Controls.Add(Me.TxtWrPoczPod)
        Me.GBoxFill.Controls.Add(Me.Label16)
        Me.GBoxFill.Controls.Add(Me.LblNazwa)
        Me.GBoxFill.Controls.Add(Me.CboPodgrupaST)
        Me.GBoxFill.Controls.Add(Me.DtDataRozpAmort)
        Me.GBoxFill.Controls.Add(Me.Label15)
        Me.GBoxFill.Controls.Add(Me.Label14)
        Me.GBoxFill.Controls.Add(Me.CboCzestotliwosc)
        Me.GBoxFill.Controls.Add(Me.Label13)
        Me.GBoxFill.Controls.Add(Me.TxtStawkaWsp)
        Me.GBoxFill.Controls.Add(Me.Label12)
        Me.GBoxFill.Controls.Add(Me.TxtStawkaKSTPodProc)
        Me.GBoxFill.Controls.Add(Me.Label11)
        Me.GBoxFill.Controls.Add(Me.CboMetodaAmortyzacji)
        Me.GBoxFill.Controls.Add(Me.Label10)
        Me.GBoxFill.Controls.Add(Me.TxtNrFabryczny)
        Me.GBoxFill.Controls.Add(Me.Label9)
        Me.GBoxFill.Controls.Add(Me.CboMiejsceUzytkowania)
        Me.GBoxFill.Controls.Add(Me.TxtDostawca)
        Me.GBoxFill.Controls.Add(Me.Label8)
        Me.GBoxFill.Controls.Add(Me.Label7)
        Me.GBoxFill.Controls.Add(Me.CboRodzajST)
        Me.GBoxFill.Controls.Add(Me.Label6)
        Me.GBoxFill.Controls.Add(Me.TxtSymbolKST)
        Me.GBoxFill.Controls.Add(Me.Label20)
        Me.GBoxFill.Controls.Add(Me.TxtNrInwentarzowy)
        Me.GBoxFill.Controls.Add(Me.DtDataPrzDoUzytk)
        Me.GBoxFill.Controls.Add(Me.Label21)
        Me.GBoxFill.Controls.Add(Me.Label22)
        Me.GBoxFill.Controls.Add(Me.Label23)
        Me.GBoxFill.Controls.Add(Me.DtDataNabycia)
        Me.GBoxFill.Controls.Add(Me.CboSposobNabycia)
        Me.GBoxFill.Controls.Add(Me.TxtNrDokNabycia)
        Me.GBoxFill.Controls.Add(Me.Label24)
        Me.GBoxFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxFill.Location = New System.Drawing.Point(0, 0)
        Me.GBoxFill.Name = "GBoxFill"
        Me.GBoxFill.Size = New System.Drawing.Size(586, 605)
        Me.GBoxFill.TabIndex = 1
        Me.GBoxFill.TabStop = False
        Me.GBoxFill.Text = "Środek trwały"
        '
        'BtSymbolKST
        '
        Me.BtSymbolKST.ImageIndex = 0
        Me.BtSymbolKST.ImageList = Me.ImgListBt
        Me.BtSymbolKST.Location = New System.Drawing.Point(543, 216)
        Me.BtSymbolKST.Name = "BtSymbolKST"
        Me.BtSymbolKST.Size = New System.Drawing.Size(28, 26)
        Me.BtSymbolKST.TabIndex = 124
        Me.BtSymbolKST.Tag = "SYMBOLKST"
        '
        'ChkSchematKs
        '
        Me.ChkSchematKs.AutoSize = True
        Me.ChkSchematKs.Location = New System.Drawing.Point(12, 482)
        Me.ChkSchematKs.Name = "ChkSchematKs"
        Me.ChkSchematKs.Size = New System.Drawing.Size(150, 19)
        Me.ChkSchematKs.TabIndex = 120
        Me.ChkSchematKs.Text = "Schemat księgowania"
        Me.ChkSchematKs.UseVisualStyleBackColor = True
        '
        'CboSchematKs
        '
        Me.CboSchematKs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSchematKs.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboSchematKs.Location = New System.Drawing.Point(12, 508)
        Me.CboSchematKs.Name = "CboSchematKs"
        Me.CboSchematKs.Size = New System.Drawing.Size(370, 24)
        Me.CboSchematKs.TabIndex = 119
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(11, 48)
        Me.TxtNazwa.MaxLength = 50
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(561, 20)
        Me.TxtNazwa.TabIndex = 4
        '
        'BtDostawca
        '
        Me.BtDostawca.ImageIndex = 0
        Me.BtDostawca.ImageList = Me.ImgListBt
        Me.BtDostawca.Location = New System.Drawing.Point(545, 155)
        Me.BtDostawca.Name = "BtDostawca"
        Me.BtDostawca.Size = New System.Drawing.Size(28, 26)
        Me.BtDostawca.TabIndex = 10
        Me.BtDostawca.Tag = "DOSTAWCA"
        '
        'TxtOdpisRoczny
        '
        Me.TxtOdpisRoczny.Location = New System.Drawing.Point(102, 440)
        Me.TxtOdpisRoczny.MaxLength = 20
        Me.TxtOdpisRoczny.Name = "TxtOdpisRoczny"
        Me.TxtOdpisRoczny.Size = New System.Drawing.Size(92, 20)
        Me.TxtOdpisRoczny.TabIndex = 26
        Me.TxtOdpisRoczny.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtOdpisMiesieczny
        '
        Me.TxtOdpisMiesieczny.Location = New System.Drawing.Point(12, 441)
        Me.TxtOdpisMiesieczny.MaxLength = 20
        Me.TxtOdpisMiesieczny.Name = "TxtOdpisMiesieczny"
        Me.TxtOdpisMiesieczny.Size = New System.Drawing.Size(84, 20)
        Me.TxtOdpisMiesieczny.TabIndex = 25
        Me.TxtOdpisMiesieczny.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(9, 421)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 15)
        Me.Label18.TabIndex = 101
        Me.Label18.Text = "Odpis mies."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(101, 421)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 15)
        Me.Label19.TabIndex = 103
        Me.Label19.Text = "Odpis roczny"
        '
        'LblKwota
        '
        Me.LblKwota.AutoSize = True
        Me.LblKwota.Location = New System.Drawing.Point(8, 368)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(103, 15)
        Me.LblKwota.TabIndex = 105
        Me.LblKwota.Text = "Wart. początkowa"
        '
        'TxtWrPoczPod
        '
        Me.TxtWrPoczPod.Location = New System.Drawing.Point(11, 388)
        Me.TxtWrPoczPod.MaxLength = 20
        Me.TxtWrPoczPod.Name = "TxtWrPoczPod"
        Me.TxtWrPoczPod.Size = New System.Drawing.Size(183, 20)
        Me.TxtWrPoczPod.TabIndex = 21
        Me.TxtWrPoczPod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(197, 197)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 15)
        Me.Label16.TabIndex = 95
        Me.Label16.Text = "Grupa"
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(8, 28)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(135, 15)
        Me.LblNazwa.TabIndex = 99
        Me.LblNazwa.Text = "Nazwa środka trwałego"
        '
        'CboPodgrupaST
        '
        Me.CboPodgrupaST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPodgrupaST.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboPodgrupaST.Location = New System.Drawing.Point(200, 216)
        Me.CboPodgrupaST.Name = "CboPodgrupaST"
        Me.CboPodgrupaST.Size = New System.Drawing.Size(183, 24)
        Me.CboPodgrupaST.TabIndex = 16
        '
        'DtDataRozpAmort
        '
        Me.DtDataRozpAmort.CustomFormat = "MMMM yyyy"
        Me.DtDataRozpAmort.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataRozpAmort.Location = New System.Drawing.Point(390, 331)
        Me.DtDataRozpAmort.Name = "DtDataRozpAmort"
        Me.DtDataRozpAmort.Size = New System.Drawing.Size(183, 20)
        Me.DtDataRozpAmort.TabIndex = 20
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(387, 311)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(184, 15)
        Me.Label15.TabIndex = 92
        Me.Label15.Text = "Miesiąc rozpoczęcia amortyzacji"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(198, 311)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 15)
        Me.Label14.TabIndex = 91
        Me.Label14.Text = "Częstotliwość"
        '
        'CboCzestotliwosc
        '
        Me.CboCzestotliwosc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCzestotliwosc.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboCzestotliwosc.Location = New System.Drawing.Point(201, 329)
        Me.CboCzestotliwosc.Name = "CboCzestotliwosc"
        Me.CboCzestotliwosc.Size = New System.Drawing.Size(183, 24)
        Me.CboCzestotliwosc.TabIndex = 19
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(293, 368)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 15)
        Me.Label13.TabIndex = 89
        Me.Label13.Text = "Współcz."
        '
        'TxtStawkaWsp
        '
        Me.TxtStawkaWsp.Location = New System.Drawing.Point(296, 388)
        Me.TxtStawkaWsp.MaxLength = 4
        Me.TxtStawkaWsp.Name = "TxtStawkaWsp"
        Me.TxtStawkaWsp.Size = New System.Drawing.Size(88, 20)
        Me.TxtStawkaWsp.TabIndex = 24
        Me.TxtStawkaWsp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(198, 368)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(93, 15)
        Me.Label12.TabIndex = 87
        Me.Label12.Text = "Stawka KŚT [%]"
        '
        'TxtStawkaKSTPodProc
        '
        Me.TxtStawkaKSTPodProc.Location = New System.Drawing.Point(201, 388)
        Me.TxtStawkaKSTPodProc.MaxLength = 3
        Me.TxtStawkaKSTPodProc.Name = "TxtStawkaKSTPodProc"
        Me.TxtStawkaKSTPodProc.Size = New System.Drawing.Size(87, 20)
        Me.TxtStawkaKSTPodProc.TabIndex = 23
        Me.TxtStawkaKSTPodProc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 311)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(114, 15)
        Me.Label11.TabIndex = 85
        Me.Label11.Text = "Metoda amortyzacji"
        '
        'CboMetodaAmortyzacji
        '
        Me.CboMetodaAmortyzacji.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMetodaAmortyzacji.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboMetodaAmortyzacji.Location = New System.Drawing.Point(12, 329)
        Me.CboMetodaAmortyzacji.Name = "CboMetodaAmortyzacji"
        Me.CboMetodaAmortyzacji.Size = New System.Drawing.Size(183, 24)
        Me.CboMetodaAmortyzacji.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 254)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 15)
        Me.Label10.TabIndex = 83
        Me.Label10.Text = "Nr fabryczny"
        '
        'TxtNrFabryczny
        '
        Me.TxtNrFabryczny.Location = New System.Drawing.Point(12, 274)
        Me.TxtNrFabryczny.MaxLength = 50
        Me.TxtNrFabryczny.Name = "TxtNrFabryczny"
        Me.TxtNrFabryczny.Size = New System.Drawing.Size(183, 20)
        Me.TxtNrFabryczny.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(387, 253)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 15)
        Me.Label9.TabIndex = 81
        Me.Label9.Text = "Miejsce użytkowania"
        '
        'CboMiejsceUzytkowania
        '
        Me.CboMiejsceUzytkowania.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMiejsceUzytkowania.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboMiejsceUzytkowania.Location = New System.Drawing.Point(390, 272)
        Me.CboMiejsceUzytkowania.Name = "CboMiejsceUzytkowania"
        Me.CboMiejsceUzytkowania.Size = New System.Drawing.Size(183, 24)
        Me.CboMiejsceUzytkowania.TabIndex = 17
        '
        'TxtDostawca
        '
        Me.TxtDostawca.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDostawca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtDostawca.Location = New System.Drawing.Point(12, 157)
        Me.TxtDostawca.Name = "TxtDostawca"
        Me.TxtDostawca.Size = New System.Drawing.Size(527, 23)
        Me.TxtDostawca.TabIndex = 9
        Me.TxtDostawca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 137)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 15)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "Dostawca / wytwórca"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 197)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 15)
        Me.Label7.TabIndex = 76
        Me.Label7.Text = "Rodzaj"
        '
        'CboRodzajST
        '
        Me.CboRodzajST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajST.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboRodzajST.Location = New System.Drawing.Point(11, 216)
        Me.CboRodzajST.Name = "CboRodzajST"
        Me.CboRodzajST.Size = New System.Drawing.Size(183, 24)
        Me.CboRodzajST.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(388, 198)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 15)
        Me.Label6.TabIndex = 74
        Me.Label6.Text = "Symbol KST"
        '
        'TxtSymbolKST
        '
        Me.TxtSymbolKST.Location = New System.Drawing.Point(391, 218)
        Me.TxtSymbolKST.MaxLength = 50
        Me.TxtSymbolKST.Name = "TxtSymbolKST"
        Me.TxtSymbolKST.Size = New System.Drawing.Size(148, 20)
        Me.TxtSymbolKST.TabIndex = 13
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(198, 254)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(97, 15)
        Me.Label20.TabIndex = 72
        Me.Label20.Text = "Nr inwentarzowy"
        '
        'TxtNrInwentarzowy
        '
        Me.TxtNrInwentarzowy.Location = New System.Drawing.Point(201, 274)
        Me.TxtNrInwentarzowy.MaxLength = 50
        Me.TxtNrInwentarzowy.Name = "TxtNrInwentarzowy"
        Me.TxtNrInwentarzowy.Size = New System.Drawing.Size(183, 20)
        Me.TxtNrInwentarzowy.TabIndex = 12
        '
        'DtDataPrzDoUzytk
        '
        Me.DtDataPrzDoUzytk.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataPrzDoUzytk.Location = New System.Drawing.Point(469, 105)
        Me.DtDataPrzDoUzytk.Name = "DtDataPrzDoUzytk"
        Me.DtDataPrzDoUzytk.Size = New System.Drawing.Size(102, 20)
        Me.DtDataPrzDoUzytk.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(466, 85)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(106, 15)
        Me.Label21.TabIndex = 69
        Me.Label21.Text = "Data prz. do użytk."
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(270, 85)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(130, 15)
        Me.Label22.TabIndex = 68
        Me.Label22.Text = "Nr dokumentu nabycia"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(117, 85)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(94, 15)
        Me.Label23.TabIndex = 67
        Me.Label23.Text = "Sposób nabycia"
        '
        'DtDataNabycia
        '
        Me.DtDataNabycia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataNabycia.Location = New System.Drawing.Point(12, 105)
        Me.DtDataNabycia.Name = "DtDataNabycia"
        Me.DtDataNabycia.Size = New System.Drawing.Size(102, 20)
        Me.DtDataNabycia.TabIndex = 5
        '
        'CboSposobNabycia
        '
        Me.CboSposobNabycia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposobNabycia.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboSposobNabycia.Location = New System.Drawing.Point(120, 103)
        Me.CboSposobNabycia.Name = "CboSposobNabycia"
        Me.CboSposobNabycia.Size = New System.Drawing.Size(147, 24)
        Me.CboSposobNabycia.TabIndex = 6
        '
        'TxtNrDokNabycia
        '
        Me.TxtNrDokNabycia.Location = New System.Drawing.Point(273, 105)
        Me.TxtNrDokNabycia.MaxLength = 50
        Me.TxtNrDokNabycia.Name = "TxtNrDokNabycia"
        Me.TxtNrDokNabycia.Size = New System.Drawing.Size(186, 20)
        Me.TxtNrDokNabycia.TabIndex = 7
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(9, 85)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(78, 15)
        Me.Label24.TabIndex = 63
        Me.Label24.Text = "Data nabycia"
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(586, 94)
        Me.PnlTop.TabIndex = 1
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.Label4)
        Me.GBoxTop.Controls.Add(Me.TxtNrDokumentu)
        Me.GBoxTop.Controls.Add(Me.DtDataZdarzenia)
        Me.GBoxTop.Controls.Add(Me.Label3)
        Me.GBoxTop.Controls.Add(Me.DtDataDokumentu)
        Me.GBoxTop.Controls.Add(Me.Label1)
        Me.GBoxTop.Controls.Add(Me.Label2)
        Me.GBoxTop.Controls.Add(Me.CboOkres)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(586, 94)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        Me.GBoxTop.Text = "Dokument"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(305, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 15)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Nr dokumentu"
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(308, 46)
        Me.TxtNrDokumentu.MaxLength = 50
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(265, 20)
        Me.TxtNrDokumentu.TabIndex = 3
        '
        'DtDataZdarzenia
        '
        Me.DtDataZdarzenia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataZdarzenia.Location = New System.Drawing.Point(200, 46)
        Me.DtDataZdarzenia.Name = "DtDataZdarzenia"
        Me.DtDataZdarzenia.Size = New System.Drawing.Size(102, 20)
        Me.DtDataZdarzenia.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(197, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 15)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Data zdarzenia"
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDokumentu.Location = New System.Drawing.Point(92, 46)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(102, 20)
        Me.DtDataDokumentu.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(89, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 15)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Data dokumentu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 15)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Okres"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboOkres.Location = New System.Drawing.Point(12, 44)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(74, 24)
        Me.CboOkres.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(387, 368)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 15)
        Me.Label5.TabIndex = 126
        Me.Label5.Text = "Stawka [%]"
        '
        'TxtStawkaPodProc
        '
        Me.TxtStawkaPodProc.Location = New System.Drawing.Point(390, 388)
        Me.TxtStawkaPodProc.MaxLength = 3
        Me.TxtStawkaPodProc.Name = "TxtStawkaPodProc"
        Me.TxtStawkaPodProc.Size = New System.Drawing.Size(87, 20)
        Me.TxtStawkaPodProc.TabIndex = 125
        Me.TxtStawkaPodProc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrmDokumentSTOT
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(586, 736)
        Me.Name = "FrmDokumentSTOT"
        Me.Text = "Dokument OT"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxFill.ResumeLayout(False)
        Me.GBoxFill.PerformLayout()
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents PnlMain As Windows.Forms.Panel
    Friend WithEvents PnlFill As Windows.Forms.Panel
    Friend WithEvents GBoxFill As Windows.Forms.GroupBox
    Friend WithEvents BtDostawca As Windows.Forms.Button
    Friend WithEvents TxtOdpisRoczny As Windows.Forms.TextBox
    Friend WithEvents TxtOdpisMiesieczny As Windows.Forms.TextBox
    Friend WithEvents Label18 As Windows.Forms.Label
    Friend WithEvents Label19 As Windows.Forms.Label
    Friend WithEvents LblKwota As Windows.Forms.Label
    Friend WithEvents TxtWrPoczPod As Windows.Forms.TextBox
    Friend WithEvents Label16 As Windows.Forms.Label
    Friend WithEvents CboPodgrupaST As Windows.Forms.ComboBox
    Friend WithEvents DtDataRozpAmort As Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As Windows.Forms.Label
    Friend WithEvents Label14 As Windows.Forms.Label
    Friend WithEvents CboCzestotliwosc As Windows.Forms.ComboBox
    Friend WithEvents Label13 As Windows.Forms.Label
    Friend WithEvents TxtStawkaWsp As Windows.Forms.TextBox
    Friend WithEvents Label12 As Windows.Forms.Label
    Friend WithEvents TxtStawkaKSTPodProc As Windows.Forms.TextBox
    Friend WithEvents Label11 As Windows.Forms.Label
    Friend WithEvents CboMetodaAmortyzacji As Windows.Forms.ComboBox
    Friend WithEvents Label10 As Windows.Forms.Label
    Friend WithEvents TxtNrFabryczny As Windows.Forms.TextBox
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents CboMiejsceUzytkowania As Windows.Forms.ComboBox
    Friend WithEvents TxtDostawca As Windows.Forms.Label
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents CboRodzajST As Windows.Forms.ComboBox
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents TxtSymbolKST As Windows.Forms.TextBox
    Friend WithEvents Label20 As Windows.Forms.Label
    Friend WithEvents TxtNrInwentarzowy As Windows.Forms.TextBox
    Friend WithEvents DtDataPrzDoUzytk As Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As Windows.Forms.Label
    Friend WithEvents Label22 As Windows.Forms.Label
    Friend WithEvents Label23 As Windows.Forms.Label
    Friend WithEvents DtDataNabycia As Windows.Forms.DateTimePicker
    Friend WithEvents CboSposobNabycia As Windows.Forms.ComboBox
    Friend WithEvents TxtNrDokNabycia As Windows.Forms.TextBox
    Friend WithEvents Label24 As Windows.Forms.Label
    Friend WithEvents PnlTop As Windows.Forms.Panel
    Friend WithEvents GBoxTop As Windows.Forms.GroupBox
    Friend WithEvents TxtNazwa As Windows.Forms.TextBox
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents TxtNrDokumentu As Windows.Forms.TextBox
    Friend WithEvents DtDataZdarzenia As Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents CboOkres As Windows.Forms.ComboBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents ChkSchematKs As System.Windows.Forms.CheckBox
    Friend WithEvents CboSchematKs As System.Windows.Forms.ComboBox
    Friend WithEvents BtSymbolKST As System.Windows.Forms.Button
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents TxtStawkaPodProc As Windows.Forms.TextBox
End Class
