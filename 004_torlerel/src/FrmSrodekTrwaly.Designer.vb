<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmSrodekTrwaly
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSrodekTrwaly))
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.PnlBottom = New System.Windows.Forms.Panel()
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxSrodekTrwaly = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtNrDokumentuOT = New System.Windows.Forms.TextBox()
        Me.BtSymbolKST = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.ChkSchematKs = New System.Windows.Forms.CheckBox()
        Me.CboSchematKs = New System.Windows.Forms.ComboBox()
        Me.ChkLikwidacja = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtWrPodAktualna = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtWrAmorPod = New System.Windows.Forms.TextBox()
        Me.LblKwota = New System.Windows.Forms.Label()
        Me.TxtWrPoczPod = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtOdpisRoczny = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtOdpisMiesieczny = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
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
        Me.BtDostawca = New System.Windows.Forms.Button()
        Me.TxtDostawca = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CboRodzajST = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtSymbolKST = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtNrInwentarzowy = New System.Windows.Forms.TextBox()
        Me.DtDataPrzDoUzytk = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtDataNabycia = New System.Windows.Forms.DateTimePicker()
        Me.CboSposobNabycia = New System.Windows.Forms.ComboBox()
        Me.TxtNrDokNabycia = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkZmianaKST = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtStawkaPodProc = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxSrodekTrwaly.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(594, 646)
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.PnlBottom)
        Me.PnlFill.Controls.Add(Me.PnlTop)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(594, 646)
        Me.PnlFill.TabIndex = 0
        '
        'PnlBottom
        '
        Me.PnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlBottom.Location = New System.Drawing.Point(0, 640)
        Me.PnlBottom.Name = "PnlBottom"
        Me.PnlBottom.Size = New System.Drawing.Size(594, 6)
        Me.PnlBottom.TabIndex = 2
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxSrodekTrwaly)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(594, 640)
        Me.PnlTop.TabIndex = 1
        '
        'GBoxSrodekTrwaly
        '
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label20)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtStawkaPodProc)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.ChkZmianaKST)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label17)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtNrDokumentuOT)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.BtSymbolKST)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.ChkSchematKs)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.CboSchematKs)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.ChkLikwidacja)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label27)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtWrPodAktualna)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label26)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtWrAmorPod)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.LblKwota)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtWrPoczPod)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label19)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtOdpisRoczny)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label18)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtOdpisMiesieczny)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.LblNazwa)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtNazwa)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label16)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.CboPodgrupaST)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.DtDataRozpAmort)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label15)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label14)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.CboCzestotliwosc)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label13)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtStawkaWsp)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label12)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtStawkaKSTPodProc)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label11)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.CboMetodaAmortyzacji)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label10)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtNrFabryczny)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label9)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.CboMiejsceUzytkowania)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.BtDostawca)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtDostawca)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label8)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label7)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.CboRodzajST)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label6)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtSymbolKST)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label5)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtNrInwentarzowy)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.DtDataPrzDoUzytk)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label4)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label3)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label2)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.DtDataNabycia)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.CboSposobNabycia)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.TxtNrDokNabycia)
        Me.GBoxSrodekTrwaly.Controls.Add(Me.Label1)
        Me.GBoxSrodekTrwaly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxSrodekTrwaly.Location = New System.Drawing.Point(0, 0)
        Me.GBoxSrodekTrwaly.Name = "GBoxSrodekTrwaly"
        Me.GBoxSrodekTrwaly.Size = New System.Drawing.Size(594, 640)
        Me.GBoxSrodekTrwaly.TabIndex = 0
        Me.GBoxSrodekTrwaly.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(358, 77)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 15)
        Me.Label17.TabIndex = 127
        Me.Label17.Text = "Nr dok. OT"
        '
        'TxtNrDokumentuOT
        '
        Me.TxtNrDokumentuOT.Location = New System.Drawing.Point(361, 97)
        Me.TxtNrDokumentuOT.MaxLength = 50
        Me.TxtNrDokumentuOT.Name = "TxtNrDokumentuOT"
        Me.TxtNrDokumentuOT.Size = New System.Drawing.Size(113, 20)
        Me.TxtNrDokumentuOT.TabIndex = 4
        '
        'BtSymbolKST
        '
        Me.BtSymbolKST.ImageIndex = 0
        Me.BtSymbolKST.ImageList = Me.ImgListBt
        Me.BtSymbolKST.Location = New System.Drawing.Point(348, 215)
        Me.BtSymbolKST.Name = "BtSymbolKST"
        Me.BtSymbolKST.Size = New System.Drawing.Size(28, 26)
        Me.BtSymbolKST.TabIndex = 125
        Me.BtSymbolKST.Tag = "SYMBOLKST"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'ChkSchematKs
        '
        Me.ChkSchematKs.AutoSize = True
        Me.ChkSchematKs.Location = New System.Drawing.Point(6, 566)
        Me.ChkSchematKs.Name = "ChkSchematKs"
        Me.ChkSchematKs.Size = New System.Drawing.Size(150, 19)
        Me.ChkSchematKs.TabIndex = 118
        Me.ChkSchematKs.Text = "Schemat księgowania"
        Me.ChkSchematKs.UseVisualStyleBackColor = True
        '
        'CboSchematKs
        '
        Me.CboSchematKs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSchematKs.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboSchematKs.Location = New System.Drawing.Point(6, 592)
        Me.CboSchematKs.Name = "CboSchematKs"
        Me.CboSchematKs.Size = New System.Drawing.Size(370, 24)
        Me.CboSchematKs.TabIndex = 117
        '
        'ChkLikwidacja
        '
        Me.ChkLikwidacja.AutoSize = True
        Me.ChkLikwidacja.Enabled = False
        Me.ChkLikwidacja.Location = New System.Drawing.Point(382, 595)
        Me.ChkLikwidacja.Name = "ChkLikwidacja"
        Me.ChkLikwidacja.Size = New System.Drawing.Size(102, 19)
        Me.ChkLikwidacja.TabIndex = 116
        Me.ChkLikwidacja.Text = "Zlikwidowany"
        Me.ChkLikwidacja.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(380, 446)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(130, 15)
        Me.Label27.TabIndex = 115
        Me.Label27.Text = "Wartość inwentarzowa"
        '
        'TxtWrPodAktualna
        '
        Me.TxtWrPodAktualna.Enabled = False
        Me.TxtWrPodAktualna.Location = New System.Drawing.Point(382, 466)
        Me.TxtWrPodAktualna.MaxLength = 20
        Me.TxtWrPodAktualna.Name = "TxtWrPodAktualna"
        Me.TxtWrPodAktualna.Size = New System.Drawing.Size(199, 20)
        Me.TxtWrPodAktualna.TabIndex = 18
        Me.TxtWrPodAktualna.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(191, 446)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(113, 15)
        Me.Label26.TabIndex = 114
        Me.Label26.Text = "Wartość umorzenia"
        '
        'TxtWrAmorPod
        '
        Me.TxtWrAmorPod.Enabled = False
        Me.TxtWrAmorPod.Location = New System.Drawing.Point(194, 466)
        Me.TxtWrAmorPod.MaxLength = 20
        Me.TxtWrAmorPod.Name = "TxtWrAmorPod"
        Me.TxtWrAmorPod.Size = New System.Drawing.Size(182, 20)
        Me.TxtWrAmorPod.TabIndex = 17
        Me.TxtWrAmorPod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblKwota
        '
        Me.LblKwota.AutoSize = True
        Me.LblKwota.Location = New System.Drawing.Point(3, 446)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(119, 15)
        Me.LblKwota.TabIndex = 113
        Me.LblKwota.Text = "Wartość początkowa"
        '
        'TxtWrPoczPod
        '
        Me.TxtWrPoczPod.Enabled = False
        Me.TxtWrPoczPod.Location = New System.Drawing.Point(6, 466)
        Me.TxtWrPoczPod.MaxLength = 20
        Me.TxtWrPoczPod.Name = "TxtWrPoczPod"
        Me.TxtWrPoczPod.Size = New System.Drawing.Size(183, 20)
        Me.TxtWrPoczPod.TabIndex = 16
        Me.TxtWrPoczPod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(488, 381)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 15)
        Me.Label19.TabIndex = 62
        Me.Label19.Text = "Odpis roczny"
        '
        'TxtOdpisRoczny
        '
        Me.TxtOdpisRoczny.Location = New System.Drawing.Point(491, 401)
        Me.TxtOdpisRoczny.MaxLength = 20
        Me.TxtOdpisRoczny.Name = "TxtOdpisRoczny"
        Me.TxtOdpisRoczny.Size = New System.Drawing.Size(92, 20)
        Me.TxtOdpisRoczny.TabIndex = 61
        Me.TxtOdpisRoczny.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(379, 381)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 15)
        Me.Label18.TabIndex = 60
        Me.Label18.Text = "Odpis mies."
        '
        'TxtOdpisMiesieczny
        '
        Me.TxtOdpisMiesieczny.Location = New System.Drawing.Point(382, 401)
        Me.TxtOdpisMiesieczny.MaxLength = 20
        Me.TxtOdpisMiesieczny.Name = "TxtOdpisMiesieczny"
        Me.TxtOdpisMiesieczny.Size = New System.Drawing.Size(92, 20)
        Me.TxtOdpisMiesieczny.TabIndex = 59
        Me.TxtOdpisMiesieczny.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(3, 17)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(45, 15)
        Me.LblNazwa.TabIndex = 58
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(6, 37)
        Me.TxtNazwa.MaxLength = 250
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(578, 20)
        Me.TxtNazwa.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(192, 256)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 15)
        Me.Label16.TabIndex = 54
        Me.Label16.Text = "Grupa"
        '
        'CboPodgrupaST
        '
        Me.CboPodgrupaST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPodgrupaST.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboPodgrupaST.Location = New System.Drawing.Point(195, 275)
        Me.CboPodgrupaST.Name = "CboPodgrupaST"
        Me.CboPodgrupaST.Size = New System.Drawing.Size(181, 24)
        Me.CboPodgrupaST.TabIndex = 11
        '
        'DtDataRozpAmort
        '
        Me.DtDataRozpAmort.CustomFormat = "MMMM yyyy"
        Me.DtDataRozpAmort.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataRozpAmort.Location = New System.Drawing.Point(382, 339)
        Me.DtDataRozpAmort.Name = "DtDataRozpAmort"
        Me.DtDataRozpAmort.Size = New System.Drawing.Size(201, 20)
        Me.DtDataRozpAmort.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(379, 319)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(184, 15)
        Me.Label15.TabIndex = 51
        Me.Label15.Text = "Miesiąc rozpoczęcia amortyzacji"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(192, 319)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 15)
        Me.Label14.TabIndex = 50
        Me.Label14.Text = "Częstotliwość"
        '
        'CboCzestotliwosc
        '
        Me.CboCzestotliwosc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCzestotliwosc.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboCzestotliwosc.Location = New System.Drawing.Point(195, 337)
        Me.CboCzestotliwosc.Name = "CboCzestotliwosc"
        Me.CboCzestotliwosc.Size = New System.Drawing.Size(181, 24)
        Me.CboCzestotliwosc.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(122, 381)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 15)
        Me.Label13.TabIndex = 48
        Me.Label13.Text = "Współcz."
        '
        'TxtStawkaWsp
        '
        Me.TxtStawkaWsp.Location = New System.Drawing.Point(106, 401)
        Me.TxtStawkaWsp.MaxLength = 4
        Me.TxtStawkaWsp.Name = "TxtStawkaWsp"
        Me.TxtStawkaWsp.Size = New System.Drawing.Size(83, 20)
        Me.TxtStawkaWsp.TabIndex = 47
        Me.TxtStawkaWsp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 381)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(93, 15)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "Stawka KŚT [%]"
        '
        'TxtStawkaKSTPodProc
        '
        Me.TxtStawkaKSTPodProc.Location = New System.Drawing.Point(6, 401)
        Me.TxtStawkaKSTPodProc.MaxLength = 3
        Me.TxtStawkaKSTPodProc.Name = "TxtStawkaKSTPodProc"
        Me.TxtStawkaKSTPodProc.Size = New System.Drawing.Size(94, 20)
        Me.TxtStawkaKSTPodProc.TabIndex = 45
        Me.TxtStawkaKSTPodProc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 319)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(114, 15)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "Metoda amortyzacji"
        '
        'CboMetodaAmortyzacji
        '
        Me.CboMetodaAmortyzacji.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMetodaAmortyzacji.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboMetodaAmortyzacji.Location = New System.Drawing.Point(6, 337)
        Me.CboMetodaAmortyzacji.Name = "CboMetodaAmortyzacji"
        Me.CboMetodaAmortyzacji.Size = New System.Drawing.Size(183, 24)
        Me.CboMetodaAmortyzacji.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(379, 197)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 15)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Nr fabryczny"
        '
        'TxtNrFabryczny
        '
        Me.TxtNrFabryczny.Location = New System.Drawing.Point(382, 217)
        Me.TxtNrFabryczny.MaxLength = 50
        Me.TxtNrFabryczny.Name = "TxtNrFabryczny"
        Me.TxtNrFabryczny.Size = New System.Drawing.Size(202, 20)
        Me.TxtNrFabryczny.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(379, 256)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 15)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "Miejsce użytkowania"
        '
        'CboMiejsceUzytkowania
        '
        Me.CboMiejsceUzytkowania.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMiejsceUzytkowania.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboMiejsceUzytkowania.Location = New System.Drawing.Point(382, 275)
        Me.CboMiejsceUzytkowania.Name = "CboMiejsceUzytkowania"
        Me.CboMiejsceUzytkowania.Size = New System.Drawing.Size(201, 24)
        Me.CboMiejsceUzytkowania.TabIndex = 12
        '
        'BtDostawca
        '
        Me.BtDostawca.ImageIndex = 0
        Me.BtDostawca.ImageList = Me.ImgListBt
        Me.BtDostawca.Location = New System.Drawing.Point(555, 153)
        Me.BtDostawca.Name = "BtDostawca"
        Me.BtDostawca.Size = New System.Drawing.Size(28, 26)
        Me.BtDostawca.TabIndex = 6
        Me.BtDostawca.Tag = "DOSTAWCA"
        '
        'TxtDostawca
        '
        Me.TxtDostawca.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDostawca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtDostawca.Location = New System.Drawing.Point(6, 155)
        Me.TxtDostawca.Name = "TxtDostawca"
        Me.TxtDostawca.Size = New System.Drawing.Size(543, 23)
        Me.TxtDostawca.TabIndex = 5
        Me.TxtDostawca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(2, 135)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 15)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "Dostawca / wytwórca"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 256)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 15)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Rodzaj"
        '
        'CboRodzajST
        '
        Me.CboRodzajST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajST.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboRodzajST.Location = New System.Drawing.Point(6, 275)
        Me.CboRodzajST.Name = "CboRodzajST"
        Me.CboRodzajST.Size = New System.Drawing.Size(183, 24)
        Me.CboRodzajST.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(192, 197)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 15)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Symbol KST"
        '
        'TxtSymbolKST
        '
        Me.TxtSymbolKST.Location = New System.Drawing.Point(195, 217)
        Me.TxtSymbolKST.MaxLength = 50
        Me.TxtSymbolKST.Name = "TxtSymbolKST"
        Me.TxtSymbolKST.Size = New System.Drawing.Size(147, 20)
        Me.TxtSymbolKST.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 197)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 15)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Nr inwentarzowy"
        '
        'TxtNrInwentarzowy
        '
        Me.TxtNrInwentarzowy.Location = New System.Drawing.Point(6, 217)
        Me.TxtNrInwentarzowy.MaxLength = 50
        Me.TxtNrInwentarzowy.Name = "TxtNrInwentarzowy"
        Me.TxtNrInwentarzowy.Size = New System.Drawing.Size(183, 20)
        Me.TxtNrInwentarzowy.TabIndex = 7
        '
        'DtDataPrzDoUzytk
        '
        Me.DtDataPrzDoUzytk.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataPrzDoUzytk.Location = New System.Drawing.Point(481, 97)
        Me.DtDataPrzDoUzytk.Name = "DtDataPrzDoUzytk"
        Me.DtDataPrzDoUzytk.Size = New System.Drawing.Size(102, 20)
        Me.DtDataPrzDoUzytk.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(478, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 15)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Data prz. do użytk."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(239, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 15)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Nr dok. nabycia"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(111, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Sposób nabycia"
        '
        'DtDataNabycia
        '
        Me.DtDataNabycia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataNabycia.Location = New System.Drawing.Point(6, 97)
        Me.DtDataNabycia.Name = "DtDataNabycia"
        Me.DtDataNabycia.Size = New System.Drawing.Size(102, 20)
        Me.DtDataNabycia.TabIndex = 1
        '
        'CboSposobNabycia
        '
        Me.CboSposobNabycia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposobNabycia.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboSposobNabycia.Location = New System.Drawing.Point(114, 95)
        Me.CboSposobNabycia.Name = "CboSposobNabycia"
        Me.CboSposobNabycia.Size = New System.Drawing.Size(122, 24)
        Me.CboSposobNabycia.TabIndex = 2
        '
        'TxtNrDokNabycia
        '
        Me.TxtNrDokNabycia.Location = New System.Drawing.Point(242, 97)
        Me.TxtNrDokNabycia.MaxLength = 50
        Me.TxtNrDokNabycia.Name = "TxtNrDokNabycia"
        Me.TxtNrDokNabycia.Size = New System.Drawing.Size(113, 20)
        Me.TxtNrDokNabycia.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data nabycia"
        '
        'ChkZmianaKST
        '
        Me.ChkZmianaKST.AutoSize = True
        Me.ChkZmianaKST.Enabled = False
        Me.ChkZmianaKST.Location = New System.Drawing.Point(6, 514)
        Me.ChkZmianaKST.Name = "ChkZmianaKST"
        Me.ChkZmianaKST.Size = New System.Drawing.Size(146, 19)
        Me.ChkZmianaKST.TabIndex = 128
        Me.ChkZmianaKST.Text = "Zmiana symbolu KŚT"
        Me.ChkZmianaKST.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(192, 381)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 15)
        Me.Label20.TabIndex = 130
        Me.Label20.Text = "Stawka [%]"
        '
        'TxtStawkaPodProc
        '
        Me.TxtStawkaPodProc.Location = New System.Drawing.Point(195, 401)
        Me.TxtStawkaPodProc.MaxLength = 3
        Me.TxtStawkaPodProc.Name = "TxtStawkaPodProc"
        Me.TxtStawkaPodProc.Size = New System.Drawing.Size(94, 20)
        Me.TxtStawkaPodProc.TabIndex = 129
        Me.TxtStawkaPodProc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrmSrodekTrwaly
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(594, 683)
        Me.Name = "FrmSrodekTrwaly"
        Me.Text = "Środek trwały"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxSrodekTrwaly.ResumeLayout(False)
        Me.GBoxSrodekTrwaly.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents PnlBottom As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxSrodekTrwaly As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNrDokNabycia As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtDataNabycia As System.Windows.Forms.DateTimePicker
    Friend WithEvents CboSposobNabycia As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtDataPrzDoUzytk As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtNrInwentarzowy As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtSymbolKST As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CboRodzajST As System.Windows.Forms.ComboBox
    Friend WithEvents BtDostawca As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents TxtDostawca As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CboMiejsceUzytkowania As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtNrFabryczny As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CboMetodaAmortyzacji As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtStawkaKSTPodProc As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtStawkaWsp As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CboCzestotliwosc As System.Windows.Forms.ComboBox
    Friend WithEvents DtDataRozpAmort As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CboPodgrupaST As System.Windows.Forms.ComboBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtOdpisRoczny As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtOdpisMiesieczny As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TxtWrPodAktualna As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TxtWrAmorPod As System.Windows.Forms.TextBox
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents TxtWrPoczPod As System.Windows.Forms.TextBox
    Friend WithEvents ChkLikwidacja As CheckBox
    Friend WithEvents CboSchematKs As ComboBox
    Friend WithEvents ChkSchematKs As CheckBox
    Friend WithEvents BtSymbolKST As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents TxtNrDokumentuOT As TextBox
    Friend WithEvents ChkZmianaKST As CheckBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TxtStawkaPodProc As TextBox
End Class
