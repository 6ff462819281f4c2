<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGlobalConfig
    Inherits torlerel.frmBaseDbItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlobalConfig))
        Me.GBoxKsiegowosc = New System.Windows.Forms.GroupBox()
        Me.ChkAuto45 = New System.Windows.Forms.CheckBox()
        Me.LblTypVatDokumentowCzynszowych = New System.Windows.Forms.Label()
        Me.CboTypVatDokumentowCzynszowych = New System.Windows.Forms.ComboBox()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabKsiegi = New System.Windows.Forms.TabPage()
        Me.GBoxPod = New System.Windows.Forms.GroupBox()
        Me.TxtZwolnieniePrzepis = New System.Windows.Forms.TextBox()
        Me.LblPrzepisZwolnienia = New System.Windows.Forms.Label()
        Me.CboZwolnienie = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ChkKsefSend = New System.Windows.Forms.CheckBox()
        Me.TxtKsefOpis = New System.Windows.Forms.Label()
        Me.BtKsefApp = New System.Windows.Forms.Button()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtKsefApp = New System.Windows.Forms.TextBox()
        Me.ChkKsef = New System.Windows.Forms.CheckBox()
        Me.CboKsefService = New System.Windows.Forms.ComboBox()
        Me.BtKodUS = New System.Windows.Forms.Button()
        Me.TxtFirmaUrzadSkarbowyKod = New System.Windows.Forms.TextBox()
        Me.LblKodUS = New System.Windows.Forms.Label()
        Me.TxtFirmaUrzadSkarbowy = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtFirmaTelefonPod = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CboFirmaVatTypOkresu = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ChkFirmaVat = New System.Windows.Forms.CheckBox()
        Me.TabFirma = New System.Windows.Forms.TabPage()
        Me.GBoxFirma = New System.Windows.Forms.GroupBox()
        Me.CboStatusPodatnika = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TxtFirmaKodKraju = New System.Windows.Forms.TextBox()
        Me.LblPkd = New System.Windows.Forms.Label()
        Me.LstFirmaPkd = New System.Windows.Forms.ListBox()
        Me.CtxMnuFirmaPkd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuFirmaPkdAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuFirmaPkdDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.TxtFirmaKrs = New System.Windows.Forms.TextBox()
        Me.LblKrs = New System.Windows.Forms.Label()
        Me.TxtFirmaWww = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtFirmaEmail = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtFirmaTelefon = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtFirmaKraj = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtFirmaRegon = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtFirmaNip = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtFirmaPoczta = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtFirmaKodPocztowy = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtFirmaMiejscowosc = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtFirmaNrLokalu = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtFirmaNrDomu = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtFirmaUlica = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtFirmaGmina = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtFirmaPowiat = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtFirmaWojewodztwo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtFirmaNazwa = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabZasoby = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CboPowierzchniaLokalu = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxtNazwaPowierzchniDod2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtNazwaPowierzchniDod = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNazwaPowierzchni = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabKodyQr = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtQrCodeOpis = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TxtQrCodeTrescDokCzPowZbDok = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ChkQrCodeShow = New System.Windows.Forms.CheckBox()
        Me.TxtQrCodeTrescWezwPotw = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TabDokumentyCzynszowe = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtDokCzPowZbDokTytul = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtDokCzPowZbDokOpisKwotyRazemDodatnia = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtDokCzPozZbDokOpisKwotyRazemUjemna = New System.Windows.Forms.TextBox()
        Me.ChkDokCzPowZbDokOpisKwotyRazemPokaz = New System.Windows.Forms.CheckBox()
        Me.ChkDokCzPowZbDokPodzialNaBudynki = New System.Windows.Forms.CheckBox()
        Me.TabGlosowania = New System.Windows.Forms.TabPage()
        Me.GBoxGlosowania = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TxtGlosEmailTekst = New System.Windows.Forms.TextBox()
        Me.ChkGlosEmailDaty = New System.Windows.Forms.CheckBox()
        Me.TabEmailToSms = New System.Windows.Forms.TabPage()
        Me.GBoxEmailToSms = New System.Windows.Forms.GroupBox()
        Me.TxtEmailToSmsParams = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtEmailToSmsUserPwd = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtEmailToSmsUserName = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtEmailToSmsAdresBramki = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabEksport = New System.Windows.Forms.TabPage()
        Me.GBoxEksport = New System.Windows.Forms.GroupBox()
        Me.TxtNrKonta2XXEksport = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBoxKsiegowosc.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabKsiegi.SuspendLayout()
        Me.GBoxPod.SuspendLayout()
        Me.TabFirma.SuspendLayout()
        Me.GBoxFirma.SuspendLayout()
        Me.CtxMnuFirmaPkd.SuspendLayout()
        Me.TabZasoby.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabKodyQr.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabDokumentyCzynszowe.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabGlosowania.SuspendLayout()
        Me.GBoxGlosowania.SuspendLayout()
        Me.TabEmailToSms.SuspendLayout()
        Me.GBoxEmailToSms.SuspendLayout()
        Me.TabEksport.SuspendLayout()
        Me.GBoxEksport.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(699, 489)
        '
        'GBoxKsiegowosc
        '
        Me.GBoxKsiegowosc.Controls.Add(Me.ChkAuto45)
        Me.GBoxKsiegowosc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxKsiegowosc.Location = New System.Drawing.Point(3, 3)
        Me.GBoxKsiegowosc.Name = "GBoxKsiegowosc"
        Me.GBoxKsiegowosc.Size = New System.Drawing.Size(685, 454)
        Me.GBoxKsiegowosc.TabIndex = 0
        Me.GBoxKsiegowosc.TabStop = False
        '
        'ChkAuto45
        '
        Me.ChkAuto45.AutoSize = True
        Me.ChkAuto45.Location = New System.Drawing.Point(8, 21)
        Me.ChkAuto45.Name = "ChkAuto45"
        Me.ChkAuto45.Size = New System.Drawing.Size(369, 20)
        Me.ChkAuto45.TabIndex = 1
        Me.ChkAuto45.Text = "Automatyczna kontrola zapisów księgowych zespołu 4 i 5"
        Me.ChkAuto45.UseVisualStyleBackColor = True
        '
        'LblTypVatDokumentowCzynszowych
        '
        Me.LblTypVatDokumentowCzynszowych.AutoSize = True
        Me.LblTypVatDokumentowCzynszowych.Location = New System.Drawing.Point(6, 135)
        Me.LblTypVatDokumentowCzynszowych.Name = "LblTypVatDokumentowCzynszowych"
        Me.LblTypVatDokumentowCzynszowych.Size = New System.Drawing.Size(234, 16)
        Me.LblTypVatDokumentowCzynszowych.TabIndex = 11
        Me.LblTypVatDokumentowCzynszowych.Text = "Typ vat dla dokumentów czynszowych"
        '
        'CboTypVatDokumentowCzynszowych
        '
        Me.CboTypVatDokumentowCzynszowych.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypVatDokumentowCzynszowych.Location = New System.Drawing.Point(8, 157)
        Me.CboTypVatDokumentowCzynszowych.Name = "CboTypVatDokumentowCzynszowych"
        Me.CboTypVatDokumentowCzynszowych.Size = New System.Drawing.Size(249, 24)
        Me.CboTypVatDokumentowCzynszowych.TabIndex = 6
        Me.CboTypVatDokumentowCzynszowych.Tag = "DEFAULT"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabKsiegi)
        Me.Tab.Controls.Add(Me.TabFirma)
        Me.Tab.Controls.Add(Me.TabZasoby)
        Me.Tab.Controls.Add(Me.TabKodyQr)
        Me.Tab.Controls.Add(Me.TabDokumentyCzynszowe)
        Me.Tab.Controls.Add(Me.TabGlosowania)
        Me.Tab.Controls.Add(Me.TabEmailToSms)
        Me.Tab.Controls.Add(Me.TabEksport)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(699, 489)
        Me.Tab.TabIndex = 1
        '
        'TabKsiegi
        '
        Me.TabKsiegi.Controls.Add(Me.GBoxPod)
        Me.TabKsiegi.Controls.Add(Me.GBoxKsiegowosc)
        Me.TabKsiegi.Location = New System.Drawing.Point(4, 25)
        Me.TabKsiegi.Name = "TabKsiegi"
        Me.TabKsiegi.Padding = New System.Windows.Forms.Padding(3)
        Me.TabKsiegi.Size = New System.Drawing.Size(691, 460)
        Me.TabKsiegi.TabIndex = 0
        Me.TabKsiegi.Text = "Księgowość"
        Me.TabKsiegi.UseVisualStyleBackColor = True
        '
        'GBoxPod
        '
        Me.GBoxPod.Controls.Add(Me.TxtZwolnieniePrzepis)
        Me.GBoxPod.Controls.Add(Me.LblPrzepisZwolnienia)
        Me.GBoxPod.Controls.Add(Me.CboZwolnienie)
        Me.GBoxPod.Controls.Add(Me.Label38)
        Me.GBoxPod.Controls.Add(Me.ChkKsefSend)
        Me.GBoxPod.Controls.Add(Me.TxtKsefOpis)
        Me.GBoxPod.Controls.Add(Me.BtKsefApp)
        Me.GBoxPod.Controls.Add(Me.Label36)
        Me.GBoxPod.Controls.Add(Me.TxtKsefApp)
        Me.GBoxPod.Controls.Add(Me.ChkKsef)
        Me.GBoxPod.Controls.Add(Me.CboKsefService)
        Me.GBoxPod.Controls.Add(Me.BtKodUS)
        Me.GBoxPod.Controls.Add(Me.TxtFirmaUrzadSkarbowyKod)
        Me.GBoxPod.Controls.Add(Me.LblKodUS)
        Me.GBoxPod.Controls.Add(Me.TxtFirmaUrzadSkarbowy)
        Me.GBoxPod.Controls.Add(Me.Label22)
        Me.GBoxPod.Controls.Add(Me.TxtFirmaTelefonPod)
        Me.GBoxPod.Controls.Add(Me.Label23)
        Me.GBoxPod.Controls.Add(Me.CboFirmaVatTypOkresu)
        Me.GBoxPod.Controls.Add(Me.Label21)
        Me.GBoxPod.Controls.Add(Me.ChkFirmaVat)
        Me.GBoxPod.Controls.Add(Me.CboTypVatDokumentowCzynszowych)
        Me.GBoxPod.Controls.Add(Me.LblTypVatDokumentowCzynszowych)
        Me.GBoxPod.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GBoxPod.Location = New System.Drawing.Point(3, 67)
        Me.GBoxPod.Name = "GBoxPod"
        Me.GBoxPod.Size = New System.Drawing.Size(685, 390)
        Me.GBoxPod.TabIndex = 1
        Me.GBoxPod.TabStop = False
        Me.GBoxPod.Text = "Inf. podatkowe"
        '
        'TxtZwolnieniePrzepis
        '
        Me.TxtZwolnieniePrzepis.Location = New System.Drawing.Point(268, 218)
        Me.TxtZwolnieniePrzepis.MaxLength = 250
        Me.TxtZwolnieniePrzepis.Name = "TxtZwolnieniePrzepis"
        Me.TxtZwolnieniePrzepis.Size = New System.Drawing.Size(394, 22)
        Me.TxtZwolnieniePrzepis.TabIndex = 53
        '
        'LblPrzepisZwolnienia
        '
        Me.LblPrzepisZwolnienia.AutoSize = True
        Me.LblPrzepisZwolnienia.Location = New System.Drawing.Point(266, 198)
        Me.LblPrzepisZwolnienia.Name = "LblPrzepisZwolnienia"
        Me.LblPrzepisZwolnienia.Size = New System.Drawing.Size(295, 16)
        Me.LblPrzepisZwolnienia.TabIndex = 54
        Me.LblPrzepisZwolnienia.Text = "Przepis, dyrektywa lub inna podstawa zwolnienia"
        '
        'CboZwolnienie
        '
        Me.CboZwolnienie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZwolnienie.Location = New System.Drawing.Point(267, 157)
        Me.CboZwolnienie.Name = "CboZwolnienie"
        Me.CboZwolnienie.Size = New System.Drawing.Size(395, 24)
        Me.CboZwolnienie.TabIndex = 51
        Me.CboZwolnienie.Tag = "DEFAULT"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(265, 135)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(101, 16)
        Me.Label38.TabIndex = 52
        Me.Label38.Text = "Zwolnienie VAT"
        '
        'ChkKsefSend
        '
        Me.ChkKsefSend.AutoSize = True
        Me.ChkKsefSend.Location = New System.Drawing.Point(146, 257)
        Me.ChkKsefSend.Name = "ChkKsefSend"
        Me.ChkKsefSend.Size = New System.Drawing.Size(120, 20)
        Me.ChkKsefSend.TabIndex = 42
        Me.ChkKsefSend.Text = "Ksef wysyłanie"
        Me.ChkKsefSend.UseVisualStyleBackColor = True
        '
        'TxtKsefOpis
        '
        Me.TxtKsefOpis.AutoSize = True
        Me.TxtKsefOpis.Location = New System.Drawing.Point(264, 286)
        Me.TxtKsefOpis.Name = "TxtKsefOpis"
        Me.TxtKsefOpis.Size = New System.Drawing.Size(35, 16)
        Me.TxtKsefOpis.TabIndex = 41
        Me.TxtKsefOpis.Text = "Opis"
        '
        'BtKsefApp
        '
        Me.BtKsefApp.Image = My.Resources.Resources.Open16
        Me.BtKsefApp.Location = New System.Drawing.Point(640, 347)
        Me.BtKsefApp.Name = "BtKsefApp"
        Me.BtKsefApp.Size = New System.Drawing.Size(22, 24)
        Me.BtKsefApp.TabIndex = 40
        Me.BtKsefApp.Tag = "KSEFAPP"
        Me.BtKsefApp.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(7, 324)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(262, 16)
        Me.Label36.TabIndex = 39
        Me.Label36.Text = "Ścieżka do modułu komunikacyjnego Ksef"
        '
        'TxtKsefApp
        '
        Me.TxtKsefApp.Location = New System.Drawing.Point(10, 347)
        Me.TxtKsefApp.MaxLength = 500
        Me.TxtKsefApp.Name = "TxtKsefApp"
        Me.TxtKsefApp.Size = New System.Drawing.Size(622, 22)
        Me.TxtKsefApp.TabIndex = 38
        '
        'ChkKsef
        '
        Me.ChkKsef.AutoSize = True
        Me.ChkKsef.Location = New System.Drawing.Point(10, 258)
        Me.ChkKsef.Name = "ChkKsef"
        Me.ChkKsef.Size = New System.Drawing.Size(123, 20)
        Me.ChkKsef.TabIndex = 37
        Me.ChkKsef.Text = "Ksef pobieranie"
        Me.ChkKsef.UseVisualStyleBackColor = True
        '
        'CboKsefService
        '
        Me.CboKsefService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKsefService.Location = New System.Drawing.Point(10, 283)
        Me.CboKsefService.Name = "CboKsefService"
        Me.CboKsefService.Size = New System.Drawing.Size(248, 24)
        Me.CboKsefService.TabIndex = 36
        Me.CboKsefService.Tag = "DEFAULT"
        '
        'BtKodUS
        '
        Me.BtKodUS.Image = My.Resources.Resources.Open16
        Me.BtKodUS.Location = New System.Drawing.Point(482, 48)
        Me.BtKodUS.Name = "BtKodUS"
        Me.BtKodUS.Size = New System.Drawing.Size(23, 24)
        Me.BtKodUS.TabIndex = 35
        Me.BtKodUS.Tag = "KODUS"
        Me.BtKodUS.UseVisualStyleBackColor = True
        '
        'TxtFirmaUrzadSkarbowyKod
        '
        Me.TxtFirmaUrzadSkarbowyKod.Location = New System.Drawing.Point(404, 48)
        Me.TxtFirmaUrzadSkarbowyKod.MaxLength = 4
        Me.TxtFirmaUrzadSkarbowyKod.Name = "TxtFirmaUrzadSkarbowyKod"
        Me.TxtFirmaUrzadSkarbowyKod.Size = New System.Drawing.Size(72, 22)
        Me.TxtFirmaUrzadSkarbowyKod.TabIndex = 3
        '
        'LblKodUS
        '
        Me.LblKodUS.AutoSize = True
        Me.LblKodUS.Location = New System.Drawing.Point(404, 28)
        Me.LblKodUS.Name = "LblKodUS"
        Me.LblKodUS.Size = New System.Drawing.Size(53, 16)
        Me.LblKodUS.TabIndex = 34
        Me.LblKodUS.Text = "Kod US"
        '
        'TxtFirmaUrzadSkarbowy
        '
        Me.TxtFirmaUrzadSkarbowy.Location = New System.Drawing.Point(8, 48)
        Me.TxtFirmaUrzadSkarbowy.MaxLength = 250
        Me.TxtFirmaUrzadSkarbowy.Name = "TxtFirmaUrzadSkarbowy"
        Me.TxtFirmaUrzadSkarbowy.Size = New System.Drawing.Size(390, 22)
        Me.TxtFirmaUrzadSkarbowy.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 28)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(164, 16)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "Właściwy urząd skarbowy"
        '
        'TxtFirmaTelefonPod
        '
        Me.TxtFirmaTelefonPod.Location = New System.Drawing.Point(521, 48)
        Me.TxtFirmaTelefonPod.MaxLength = 50
        Me.TxtFirmaTelefonPod.Name = "TxtFirmaTelefonPod"
        Me.TxtFirmaTelefonPod.Size = New System.Drawing.Size(141, 22)
        Me.TxtFirmaTelefonPod.TabIndex = 4
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(521, 28)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(115, 16)
        Me.Label23.TabIndex = 30
        Me.Label23.Text = "Telefon na deklar."
        '
        'CboFirmaVatTypOkresu
        '
        Me.CboFirmaVatTypOkresu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFirmaVatTypOkresu.Location = New System.Drawing.Point(9, 214)
        Me.CboFirmaVatTypOkresu.Name = "CboFirmaVatTypOkresu"
        Me.CboFirmaVatTypOkresu.Size = New System.Drawing.Size(248, 24)
        Me.CboFirmaVatTypOkresu.TabIndex = 7
        Me.CboFirmaVatTypOkresu.Tag = "DEFAULT"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(7, 193)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(125, 16)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "Okres rozliczeniowy"
        '
        'ChkFirmaVat
        '
        Me.ChkFirmaVat.AutoSize = True
        Me.ChkFirmaVat.Location = New System.Drawing.Point(8, 95)
        Me.ChkFirmaVat.Name = "ChkFirmaVat"
        Me.ChkFirmaVat.Size = New System.Drawing.Size(93, 20)
        Me.ChkFirmaVat.TabIndex = 5
        Me.ChkFirmaVat.Text = "Firma VAT"
        Me.ChkFirmaVat.UseVisualStyleBackColor = True
        '
        'TabFirma
        '
        Me.TabFirma.Controls.Add(Me.GBoxFirma)
        Me.TabFirma.Location = New System.Drawing.Point(4, 25)
        Me.TabFirma.Name = "TabFirma"
        Me.TabFirma.Size = New System.Drawing.Size(691, 460)
        Me.TabFirma.TabIndex = 2
        Me.TabFirma.Text = "Firma"
        Me.TabFirma.UseVisualStyleBackColor = True
        '
        'GBoxFirma
        '
        Me.GBoxFirma.Controls.Add(Me.CboStatusPodatnika)
        Me.GBoxFirma.Controls.Add(Me.Label37)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaKodKraju)
        Me.GBoxFirma.Controls.Add(Me.LblPkd)
        Me.GBoxFirma.Controls.Add(Me.LstFirmaPkd)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaKrs)
        Me.GBoxFirma.Controls.Add(Me.LblKrs)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaWww)
        Me.GBoxFirma.Controls.Add(Me.Label20)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaEmail)
        Me.GBoxFirma.Controls.Add(Me.Label17)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaTelefon)
        Me.GBoxFirma.Controls.Add(Me.Label18)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaKraj)
        Me.GBoxFirma.Controls.Add(Me.Label14)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaRegon)
        Me.GBoxFirma.Controls.Add(Me.Label15)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaNip)
        Me.GBoxFirma.Controls.Add(Me.Label16)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaPoczta)
        Me.GBoxFirma.Controls.Add(Me.Label11)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaKodPocztowy)
        Me.GBoxFirma.Controls.Add(Me.Label12)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaMiejscowosc)
        Me.GBoxFirma.Controls.Add(Me.Label13)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaNrLokalu)
        Me.GBoxFirma.Controls.Add(Me.Label8)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaNrDomu)
        Me.GBoxFirma.Controls.Add(Me.Label9)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaUlica)
        Me.GBoxFirma.Controls.Add(Me.Label10)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaGmina)
        Me.GBoxFirma.Controls.Add(Me.Label7)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaPowiat)
        Me.GBoxFirma.Controls.Add(Me.Label6)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaWojewodztwo)
        Me.GBoxFirma.Controls.Add(Me.Label5)
        Me.GBoxFirma.Controls.Add(Me.TxtFirmaNazwa)
        Me.GBoxFirma.Controls.Add(Me.Label4)
        Me.GBoxFirma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxFirma.Location = New System.Drawing.Point(0, 0)
        Me.GBoxFirma.Name = "GBoxFirma"
        Me.GBoxFirma.Size = New System.Drawing.Size(691, 460)
        Me.GBoxFirma.TabIndex = 0
        Me.GBoxFirma.TabStop = False
        '
        'CboStatusPodatnika
        '
        Me.CboStatusPodatnika.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatusPodatnika.FormattingEnabled = True
        Me.CboStatusPodatnika.Location = New System.Drawing.Point(8, 407)
        Me.CboStatusPodatnika.Name = "CboStatusPodatnika"
        Me.CboStatusPodatnika.Size = New System.Drawing.Size(317, 24)
        Me.CboStatusPodatnika.TabIndex = 37
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(5, 387)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(107, 16)
        Me.Label37.TabIndex = 36
        Me.Label37.Text = "Status podatnika"
        '
        'TxtFirmaKodKraju
        '
        Me.TxtFirmaKodKraju.Enabled = False
        Me.TxtFirmaKodKraju.Location = New System.Drawing.Point(586, 42)
        Me.TxtFirmaKodKraju.MaxLength = 50
        Me.TxtFirmaKodKraju.Name = "TxtFirmaKodKraju"
        Me.TxtFirmaKodKraju.Size = New System.Drawing.Size(66, 22)
        Me.TxtFirmaKodKraju.TabIndex = 35
        Me.TxtFirmaKodKraju.Text = "PL"
        '
        'LblPkd
        '
        Me.LblPkd.AutoSize = True
        Me.LblPkd.Location = New System.Drawing.Point(500, 203)
        Me.LblPkd.Name = "LblPkd"
        Me.LblPkd.Size = New System.Drawing.Size(34, 16)
        Me.LblPkd.TabIndex = 34
        Me.LblPkd.Text = "PKD"
        '
        'LstFirmaPkd
        '
        Me.LstFirmaPkd.ContextMenuStrip = Me.CtxMnuFirmaPkd
        Me.LstFirmaPkd.FormattingEnabled = True
        Me.LstFirmaPkd.ItemHeight = 16
        Me.LstFirmaPkd.Location = New System.Drawing.Point(500, 223)
        Me.LstFirmaPkd.Name = "LstFirmaPkd"
        Me.LstFirmaPkd.Size = New System.Drawing.Size(164, 84)
        Me.LstFirmaPkd.TabIndex = 15
        '
        'CtxMnuFirmaPkd
        '
        Me.CtxMnuFirmaPkd.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuFirmaPkd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuFirmaPkdAdd, Me.CtxMnuFirmaPkdDelete})
        Me.CtxMnuFirmaPkd.Name = "CtxMnuFirmaPkd"
        Me.CtxMnuFirmaPkd.Size = New System.Drawing.Size(120, 52)
        '
        'CtxMnuFirmaPkdAdd
        '
        Me.CtxMnuFirmaPkdAdd.Name = "CtxMnuFirmaPkdAdd"
        Me.CtxMnuFirmaPkdAdd.Size = New System.Drawing.Size(119, 24)
        Me.CtxMnuFirmaPkdAdd.Tag = "ADDPKD"
        Me.CtxMnuFirmaPkdAdd.Text = "Dodaj"
        '
        'CtxMnuFirmaPkdDelete
        '
        Me.CtxMnuFirmaPkdDelete.Name = "CtxMnuFirmaPkdDelete"
        Me.CtxMnuFirmaPkdDelete.Size = New System.Drawing.Size(119, 24)
        Me.CtxMnuFirmaPkdDelete.Tag = "DELETEPKD"
        Me.CtxMnuFirmaPkdDelete.Text = "Usuń"
        '
        'TxtFirmaKrs
        '
        Me.TxtFirmaKrs.Location = New System.Drawing.Point(8, 285)
        Me.TxtFirmaKrs.MaxLength = 10
        Me.TxtFirmaKrs.Name = "TxtFirmaKrs"
        Me.TxtFirmaKrs.Size = New System.Drawing.Size(149, 22)
        Me.TxtFirmaKrs.TabIndex = 12
        '
        'LblKrs
        '
        Me.LblKrs.AutoSize = True
        Me.LblKrs.Location = New System.Drawing.Point(5, 265)
        Me.LblKrs.Name = "LblKrs"
        Me.LblKrs.Size = New System.Drawing.Size(34, 16)
        Me.LblKrs.TabIndex = 32
        Me.LblKrs.Text = "KRS"
        '
        'TxtFirmaWww
        '
        Me.TxtFirmaWww.Location = New System.Drawing.Point(332, 343)
        Me.TxtFirmaWww.MaxLength = 50
        Me.TxtFirmaWww.Name = "TxtFirmaWww"
        Me.TxtFirmaWww.Size = New System.Drawing.Size(332, 22)
        Me.TxtFirmaWww.TabIndex = 18
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(329, 323)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 16)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = "Www"
        '
        'TxtFirmaEmail
        '
        Me.TxtFirmaEmail.Location = New System.Drawing.Point(156, 343)
        Me.TxtFirmaEmail.MaxLength = 50
        Me.TxtFirmaEmail.Name = "TxtFirmaEmail"
        Me.TxtFirmaEmail.Size = New System.Drawing.Size(169, 22)
        Me.TxtFirmaEmail.TabIndex = 17
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(152, 323)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(45, 16)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "E-mail"
        '
        'TxtFirmaTelefon
        '
        Me.TxtFirmaTelefon.Location = New System.Drawing.Point(8, 343)
        Me.TxtFirmaTelefon.MaxLength = 50
        Me.TxtFirmaTelefon.Name = "TxtFirmaTelefon"
        Me.TxtFirmaTelefon.Size = New System.Drawing.Size(142, 22)
        Me.TxtFirmaTelefon.TabIndex = 16
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 323)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 16)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Telefon"
        '
        'TxtFirmaKraj
        '
        Me.TxtFirmaKraj.Location = New System.Drawing.Point(8, 105)
        Me.TxtFirmaKraj.MaxLength = 50
        Me.TxtFirmaKraj.Name = "TxtFirmaKraj"
        Me.TxtFirmaKraj.Size = New System.Drawing.Size(149, 22)
        Me.TxtFirmaKraj.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 85)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 16)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Kraj"
        '
        'TxtFirmaRegon
        '
        Me.TxtFirmaRegon.Location = New System.Drawing.Point(163, 285)
        Me.TxtFirmaRegon.MaxLength = 50
        Me.TxtFirmaRegon.Name = "TxtFirmaRegon"
        Me.TxtFirmaRegon.Size = New System.Drawing.Size(162, 22)
        Me.TxtFirmaRegon.TabIndex = 13
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(160, 265)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 16)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Regon"
        '
        'TxtFirmaNip
        '
        Me.TxtFirmaNip.Location = New System.Drawing.Point(332, 285)
        Me.TxtFirmaNip.MaxLength = 50
        Me.TxtFirmaNip.Name = "TxtFirmaNip"
        Me.TxtFirmaNip.Size = New System.Drawing.Size(142, 22)
        Me.TxtFirmaNip.TabIndex = 14
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(332, 265)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 16)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Nip"
        '
        'TxtFirmaPoczta
        '
        Me.TxtFirmaPoczta.Location = New System.Drawing.Point(163, 223)
        Me.TxtFirmaPoczta.MaxLength = 50
        Me.TxtFirmaPoczta.Name = "TxtFirmaPoczta"
        Me.TxtFirmaPoczta.Size = New System.Drawing.Size(267, 22)
        Me.TxtFirmaPoczta.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(163, 203)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 16)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Poczta"
        '
        'TxtFirmaKodPocztowy
        '
        Me.TxtFirmaKodPocztowy.Location = New System.Drawing.Point(8, 223)
        Me.TxtFirmaKodPocztowy.MaxLength = 50
        Me.TxtFirmaKodPocztowy.Name = "TxtFirmaKodPocztowy"
        Me.TxtFirmaKodPocztowy.Size = New System.Drawing.Size(149, 22)
        Me.TxtFirmaKodPocztowy.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 203)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 16)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Kod pocztowy"
        '
        'TxtFirmaMiejscowosc
        '
        Me.TxtFirmaMiejscowosc.Location = New System.Drawing.Point(436, 162)
        Me.TxtFirmaMiejscowosc.MaxLength = 50
        Me.TxtFirmaMiejscowosc.Name = "TxtFirmaMiejscowosc"
        Me.TxtFirmaMiejscowosc.Size = New System.Drawing.Size(228, 22)
        Me.TxtFirmaMiejscowosc.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(433, 141)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(85, 16)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Miejscowość"
        '
        'TxtFirmaNrLokalu
        '
        Me.TxtFirmaNrLokalu.Location = New System.Drawing.Point(332, 162)
        Me.TxtFirmaNrLokalu.MaxLength = 50
        Me.TxtFirmaNrLokalu.Name = "TxtFirmaNrLokalu"
        Me.TxtFirmaNrLokalu.Size = New System.Drawing.Size(98, 22)
        Me.TxtFirmaNrLokalu.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(329, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 16)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Nr lokalu"
        '
        'TxtFirmaNrDomu
        '
        Me.TxtFirmaNrDomu.Location = New System.Drawing.Point(218, 162)
        Me.TxtFirmaNrDomu.MaxLength = 50
        Me.TxtFirmaNrDomu.Name = "TxtFirmaNrDomu"
        Me.TxtFirmaNrDomu.Size = New System.Drawing.Size(107, 22)
        Me.TxtFirmaNrDomu.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(218, 141)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 16)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Nr domu"
        '
        'TxtFirmaUlica
        '
        Me.TxtFirmaUlica.Location = New System.Drawing.Point(8, 162)
        Me.TxtFirmaUlica.MaxLength = 50
        Me.TxtFirmaUlica.Name = "TxtFirmaUlica"
        Me.TxtFirmaUlica.Size = New System.Drawing.Size(204, 22)
        Me.TxtFirmaUlica.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 141)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 16)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Ulica"
        '
        'TxtFirmaGmina
        '
        Me.TxtFirmaGmina.Location = New System.Drawing.Point(500, 105)
        Me.TxtFirmaGmina.MaxLength = 50
        Me.TxtFirmaGmina.Name = "TxtFirmaGmina"
        Me.TxtFirmaGmina.Size = New System.Drawing.Size(164, 22)
        Me.TxtFirmaGmina.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(500, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Gmina"
        '
        'TxtFirmaPowiat
        '
        Me.TxtFirmaPowiat.Location = New System.Drawing.Point(332, 105)
        Me.TxtFirmaPowiat.MaxLength = 50
        Me.TxtFirmaPowiat.Name = "TxtFirmaPowiat"
        Me.TxtFirmaPowiat.Size = New System.Drawing.Size(162, 22)
        Me.TxtFirmaPowiat.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(332, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Powiat"
        '
        'TxtFirmaWojewodztwo
        '
        Me.TxtFirmaWojewodztwo.Location = New System.Drawing.Point(163, 105)
        Me.TxtFirmaWojewodztwo.MaxLength = 50
        Me.TxtFirmaWojewodztwo.Name = "TxtFirmaWojewodztwo"
        Me.TxtFirmaWojewodztwo.Size = New System.Drawing.Size(163, 22)
        Me.TxtFirmaWojewodztwo.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(163, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Województwo"
        '
        'TxtFirmaNazwa
        '
        Me.TxtFirmaNazwa.Location = New System.Drawing.Point(8, 42)
        Me.TxtFirmaNazwa.MaxLength = 250
        Me.TxtFirmaNazwa.Name = "TxtFirmaNazwa"
        Me.TxtFirmaNazwa.Size = New System.Drawing.Size(572, 22)
        Me.TxtFirmaNazwa.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Nazwa"
        '
        'TabZasoby
        '
        Me.TabZasoby.Controls.Add(Me.GroupBox1)
        Me.TabZasoby.Location = New System.Drawing.Point(4, 25)
        Me.TabZasoby.Name = "TabZasoby"
        Me.TabZasoby.Padding = New System.Windows.Forms.Padding(3)
        Me.TabZasoby.Size = New System.Drawing.Size(691, 460)
        Me.TabZasoby.TabIndex = 1
        Me.TabZasoby.Text = "Czynsze / zasoby"
        Me.TabZasoby.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CboPowierzchniaLokalu)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.TxtNazwaPowierzchniDod2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtNazwaPowierzchniDod)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtNazwaPowierzchni)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(685, 454)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'CboPowierzchniaLokalu
        '
        Me.CboPowierzchniaLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPowierzchniaLokalu.FormattingEnabled = True
        Me.CboPowierzchniaLokalu.Location = New System.Drawing.Point(20, 233)
        Me.CboPowierzchniaLokalu.Name = "CboPowierzchniaLokalu"
        Me.CboPowierzchniaLokalu.Size = New System.Drawing.Size(160, 24)
        Me.CboPowierzchniaLokalu.TabIndex = 7
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(17, 213)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(125, 16)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "Powierzchnia lokalu"
        '
        'TxtNazwaPowierzchniDod2
        '
        Me.TxtNazwaPowierzchniDod2.Location = New System.Drawing.Point(20, 166)
        Me.TxtNazwaPowierzchniDod2.MaxLength = 20
        Me.TxtNazwaPowierzchniDod2.Name = "TxtNazwaPowierzchniDod2"
        Me.TxtNazwaPowierzchniDod2.Size = New System.Drawing.Size(160, 22)
        Me.TxtNazwaPowierzchniDod2.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Nazwa powierzchni 3"
        '
        'TxtNazwaPowierzchniDod
        '
        Me.TxtNazwaPowierzchniDod.Location = New System.Drawing.Point(20, 102)
        Me.TxtNazwaPowierzchniDod.MaxLength = 20
        Me.TxtNazwaPowierzchniDod.Name = "TxtNazwaPowierzchniDod"
        Me.TxtNazwaPowierzchniDod.Size = New System.Drawing.Size(160, 22)
        Me.TxtNazwaPowierzchniDod.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nazwa powierzchni 2"
        '
        'TxtNazwaPowierzchni
        '
        Me.TxtNazwaPowierzchni.Location = New System.Drawing.Point(20, 39)
        Me.TxtNazwaPowierzchni.MaxLength = 20
        Me.TxtNazwaPowierzchni.Name = "TxtNazwaPowierzchni"
        Me.TxtNazwaPowierzchni.Size = New System.Drawing.Size(160, 22)
        Me.TxtNazwaPowierzchni.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nazwa powierzchni 1"
        '
        'TabKodyQr
        '
        Me.TabKodyQr.Controls.Add(Me.GroupBox2)
        Me.TabKodyQr.Location = New System.Drawing.Point(4, 25)
        Me.TabKodyQr.Name = "TabKodyQr"
        Me.TabKodyQr.Size = New System.Drawing.Size(691, 460)
        Me.TabKodyQr.TabIndex = 5
        Me.TabKodyQr.Text = "Kody QR"
        Me.TabKodyQr.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtQrCodeOpis)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.TxtQrCodeTrescDokCzPowZbDok)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.ChkQrCodeShow)
        Me.GroupBox2.Controls.Add(Me.TxtQrCodeTrescWezwPotw)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(691, 460)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'TxtQrCodeOpis
        '
        Me.TxtQrCodeOpis.Location = New System.Drawing.Point(18, 83)
        Me.TxtQrCodeOpis.MaxLength = 200
        Me.TxtQrCodeOpis.Name = "TxtQrCodeOpis"
        Me.TxtQrCodeOpis.Size = New System.Drawing.Size(649, 22)
        Me.TxtQrCodeOpis.TabIndex = 7
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(14, 60)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(303, 16)
        Me.Label34.TabIndex = 6
        Me.Label34.Text = "Domyślny tekst ""zachęcający"" do użycia kodu QR"
        '
        'TxtQrCodeTrescDokCzPowZbDok
        '
        Me.TxtQrCodeTrescDokCzPowZbDok.Location = New System.Drawing.Point(18, 222)
        Me.TxtQrCodeTrescDokCzPowZbDok.MaxLength = 32
        Me.TxtQrCodeTrescDokCzPowZbDok.Name = "TxtQrCodeTrescDokCzPowZbDok"
        Me.TxtQrCodeTrescDokCzPowZbDok.Size = New System.Drawing.Size(649, 22)
        Me.TxtQrCodeTrescDokCzPowZbDok.TabIndex = 5
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(14, 198)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(477, 16)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Domyślny tytuł wpłaty dla zbiorczych powiadomień z podziałem na dokumenty"
        '
        'ChkQrCodeShow
        '
        Me.ChkQrCodeShow.AutoSize = True
        Me.ChkQrCodeShow.Location = New System.Drawing.Point(8, 21)
        Me.ChkQrCodeShow.Name = "ChkQrCodeShow"
        Me.ChkQrCodeShow.Size = New System.Drawing.Size(330, 20)
        Me.ChkQrCodeShow.TabIndex = 3
        Me.ChkQrCodeShow.Text = "Umieść kody QR na wydrukach dotyczących opłat"
        Me.ChkQrCodeShow.UseVisualStyleBackColor = True
        '
        'TxtQrCodeTrescWezwPotw
        '
        Me.TxtQrCodeTrescWezwPotw.Location = New System.Drawing.Point(18, 153)
        Me.TxtQrCodeTrescWezwPotw.MaxLength = 32
        Me.TxtQrCodeTrescWezwPotw.Name = "TxtQrCodeTrescWezwPotw"
        Me.TxtQrCodeTrescWezwPotw.Size = New System.Drawing.Size(649, 22)
        Me.TxtQrCodeTrescWezwPotw.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(14, 130)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(420, 16)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "Domyślny tytuł wpłaty dla wezwania do zapłaty i potwierdzenia salda"
        '
        'TabDokumentyCzynszowe
        '
        Me.TabDokumentyCzynszowe.Controls.Add(Me.GroupBox3)
        Me.TabDokumentyCzynszowe.Location = New System.Drawing.Point(4, 25)
        Me.TabDokumentyCzynszowe.Name = "TabDokumentyCzynszowe"
        Me.TabDokumentyCzynszowe.Size = New System.Drawing.Size(691, 460)
        Me.TabDokumentyCzynszowe.TabIndex = 6
        Me.TabDokumentyCzynszowe.Text = "Dokumenty czynszowe"
        Me.TabDokumentyCzynszowe.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TxtDokCzPowZbDokTytul)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.TxtDokCzPowZbDokOpisKwotyRazemDodatnia)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.TxtDokCzPozZbDokOpisKwotyRazemUjemna)
        Me.GroupBox3.Controls.Add(Me.ChkDokCzPowZbDokOpisKwotyRazemPokaz)
        Me.GroupBox3.Controls.Add(Me.ChkDokCzPowZbDokPodzialNaBudynki)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(691, 460)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'TxtDokCzPowZbDokTytul
        '
        Me.TxtDokCzPowZbDokTytul.Location = New System.Drawing.Point(8, 44)
        Me.TxtDokCzPowZbDokTytul.MaxLength = 200
        Me.TxtDokCzPowZbDokTytul.Name = "TxtDokCzPowZbDokTytul"
        Me.TxtDokCzPowZbDokTytul.Size = New System.Drawing.Size(648, 22)
        Me.TxtDokCzPowZbDokTytul.TabIndex = 28
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(5, 18)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(463, 16)
        Me.Label33.TabIndex = 27
        Me.Label33.Text = "Domyślny tytuł wydruku zbiorczych powiadomień z podziałem na dokumenty"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(258, 159)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(63, 16)
        Me.Label29.TabIndex = 26
        Me.Label29.Text = "Kwota > 0"
        '
        'TxtDokCzPowZbDokOpisKwotyRazemDodatnia
        '
        Me.TxtDokCzPowZbDokOpisKwotyRazemDodatnia.Location = New System.Drawing.Point(334, 156)
        Me.TxtDokCzPowZbDokOpisKwotyRazemDodatnia.MaxLength = 50
        Me.TxtDokCzPowZbDokOpisKwotyRazemDodatnia.Name = "TxtDokCzPowZbDokOpisKwotyRazemDodatnia"
        Me.TxtDokCzPowZbDokOpisKwotyRazemDodatnia.Size = New System.Drawing.Size(126, 22)
        Me.TxtDokCzPowZbDokOpisKwotyRazemDodatnia.TabIndex = 24
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(26, 159)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(63, 16)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "Kwota < 0"
        '
        'TxtDokCzPozZbDokOpisKwotyRazemUjemna
        '
        Me.TxtDokCzPozZbDokOpisKwotyRazemUjemna.Location = New System.Drawing.Point(103, 156)
        Me.TxtDokCzPozZbDokOpisKwotyRazemUjemna.MaxLength = 50
        Me.TxtDokCzPozZbDokOpisKwotyRazemUjemna.Name = "TxtDokCzPozZbDokOpisKwotyRazemUjemna"
        Me.TxtDokCzPozZbDokOpisKwotyRazemUjemna.Size = New System.Drawing.Size(126, 22)
        Me.TxtDokCzPozZbDokOpisKwotyRazemUjemna.TabIndex = 23
        '
        'ChkDokCzPowZbDokOpisKwotyRazemPokaz
        '
        Me.ChkDokCzPowZbDokOpisKwotyRazemPokaz.AutoSize = True
        Me.ChkDokCzPowZbDokOpisKwotyRazemPokaz.Location = New System.Drawing.Point(8, 123)
        Me.ChkDokCzPowZbDokOpisKwotyRazemPokaz.Name = "ChkDokCzPowZbDokOpisKwotyRazemPokaz"
        Me.ChkDokCzPowZbDokOpisKwotyRazemPokaz.Size = New System.Drawing.Size(621, 20)
        Me.ChkDokCzPowZbDokOpisKwotyRazemPokaz.TabIndex = 22
        Me.ChkDokCzPowZbDokOpisKwotyRazemPokaz.Text = "Pokaż dodatkowy opis sumy opłat na wydruku zbiorczych powiadomień z podziałem na dokumenty"
        Me.ChkDokCzPowZbDokOpisKwotyRazemPokaz.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ChkDokCzPowZbDokOpisKwotyRazemPokaz.UseVisualStyleBackColor = True
        '
        'ChkDokCzPowZbDokPodzialNaBudynki
        '
        Me.ChkDokCzPowZbDokPodzialNaBudynki.AutoSize = True
        Me.ChkDokCzPowZbDokPodzialNaBudynki.Enabled = False
        Me.ChkDokCzPowZbDokPodzialNaBudynki.Location = New System.Drawing.Point(8, 85)
        Me.ChkDokCzPowZbDokPodzialNaBudynki.Name = "ChkDokCzPowZbDokPodzialNaBudynki"
        Me.ChkDokCzPowZbDokPodzialNaBudynki.Size = New System.Drawing.Size(592, 20)
        Me.ChkDokCzPowZbDokPodzialNaBudynki.TabIndex = 0
        Me.ChkDokCzPowZbDokPodzialNaBudynki.Text = "Wprowadź podział na budynki na wyduku zbiorczych powiadomień z podziałem na dokumenty"
        Me.ChkDokCzPowZbDokPodzialNaBudynki.UseVisualStyleBackColor = True
        '
        'TabGlosowania
        '
        Me.TabGlosowania.Controls.Add(Me.GBoxGlosowania)
        Me.TabGlosowania.Location = New System.Drawing.Point(4, 25)
        Me.TabGlosowania.Name = "TabGlosowania"
        Me.TabGlosowania.Size = New System.Drawing.Size(691, 460)
        Me.TabGlosowania.TabIndex = 7
        Me.TabGlosowania.Text = "Głosowania"
        Me.TabGlosowania.UseVisualStyleBackColor = True
        '
        'GBoxGlosowania
        '
        Me.GBoxGlosowania.Controls.Add(Me.Label35)
        Me.GBoxGlosowania.Controls.Add(Me.TxtGlosEmailTekst)
        Me.GBoxGlosowania.Controls.Add(Me.ChkGlosEmailDaty)
        Me.GBoxGlosowania.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxGlosowania.Location = New System.Drawing.Point(0, 0)
        Me.GBoxGlosowania.Name = "GBoxGlosowania"
        Me.GBoxGlosowania.Size = New System.Drawing.Size(691, 460)
        Me.GBoxGlosowania.TabIndex = 0
        Me.GBoxGlosowania.TabStop = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(10, 66)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(393, 16)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "Dodatkowy tekst w wiadomości e-mail informującej o głosowaniu"
        '
        'TxtGlosEmailTekst
        '
        Me.TxtGlosEmailTekst.Location = New System.Drawing.Point(10, 91)
        Me.TxtGlosEmailTekst.MaxLength = 500
        Me.TxtGlosEmailTekst.Multiline = True
        Me.TxtGlosEmailTekst.Name = "TxtGlosEmailTekst"
        Me.TxtGlosEmailTekst.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtGlosEmailTekst.Size = New System.Drawing.Size(666, 76)
        Me.TxtGlosEmailTekst.TabIndex = 1
        '
        'ChkGlosEmailDaty
        '
        Me.ChkGlosEmailDaty.AutoSize = True
        Me.ChkGlosEmailDaty.Location = New System.Drawing.Point(10, 22)
        Me.ChkGlosEmailDaty.Name = "ChkGlosEmailDaty"
        Me.ChkGlosEmailDaty.Size = New System.Drawing.Size(562, 20)
        Me.ChkGlosEmailDaty.TabIndex = 0
        Me.ChkGlosEmailDaty.Text = "W wiadomości e-mail informującej o głosowaniu umieść informację o okresie głosowania"
        Me.ChkGlosEmailDaty.UseVisualStyleBackColor = True
        '
        'TabEmailToSms
        '
        Me.TabEmailToSms.Controls.Add(Me.GBoxEmailToSms)
        Me.TabEmailToSms.Location = New System.Drawing.Point(4, 25)
        Me.TabEmailToSms.Name = "TabEmailToSms"
        Me.TabEmailToSms.Size = New System.Drawing.Size(691, 460)
        Me.TabEmailToSms.TabIndex = 3
        Me.TabEmailToSms.Text = "Bramka Email->Sms"
        Me.TabEmailToSms.UseVisualStyleBackColor = True
        '
        'GBoxEmailToSms
        '
        Me.GBoxEmailToSms.Controls.Add(Me.TxtEmailToSmsParams)
        Me.GBoxEmailToSms.Controls.Add(Me.Label26)
        Me.GBoxEmailToSms.Controls.Add(Me.TxtEmailToSmsUserPwd)
        Me.GBoxEmailToSms.Controls.Add(Me.Label25)
        Me.GBoxEmailToSms.Controls.Add(Me.TxtEmailToSmsUserName)
        Me.GBoxEmailToSms.Controls.Add(Me.Label24)
        Me.GBoxEmailToSms.Controls.Add(Me.TxtEmailToSmsAdresBramki)
        Me.GBoxEmailToSms.Controls.Add(Me.Label19)
        Me.GBoxEmailToSms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxEmailToSms.Location = New System.Drawing.Point(0, 0)
        Me.GBoxEmailToSms.Name = "GBoxEmailToSms"
        Me.GBoxEmailToSms.Size = New System.Drawing.Size(691, 460)
        Me.GBoxEmailToSms.TabIndex = 0
        Me.GBoxEmailToSms.TabStop = False
        '
        'TxtEmailToSmsParams
        '
        Me.TxtEmailToSmsParams.Location = New System.Drawing.Point(8, 252)
        Me.TxtEmailToSmsParams.MaxLength = 100
        Me.TxtEmailToSmsParams.Name = "TxtEmailToSmsParams"
        Me.TxtEmailToSmsParams.Size = New System.Drawing.Size(659, 22)
        Me.TxtEmailToSmsParams.TabIndex = 23
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(5, 231)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(424, 16)
        Me.Label26.TabIndex = 22
        Me.Label26.Text = "Dodatkowe parametry np: &&parametr1=wartość1&&parametr2=wartość2"
        '
        'TxtEmailToSmsUserPwd
        '
        Me.TxtEmailToSmsUserPwd.Location = New System.Drawing.Point(8, 181)
        Me.TxtEmailToSmsUserPwd.MaxLength = 100
        Me.TxtEmailToSmsUserPwd.Name = "TxtEmailToSmsUserPwd"
        Me.TxtEmailToSmsUserPwd.PasswordChar = "*"c
        Me.TxtEmailToSmsUserPwd.Size = New System.Drawing.Size(228, 22)
        Me.TxtEmailToSmsUserPwd.TabIndex = 21
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(5, 162)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(46, 16)
        Me.Label25.TabIndex = 20
        Me.Label25.Text = "Hasło"
        '
        'TxtEmailToSmsUserName
        '
        Me.TxtEmailToSmsUserName.Location = New System.Drawing.Point(8, 113)
        Me.TxtEmailToSmsUserName.MaxLength = 100
        Me.TxtEmailToSmsUserName.Name = "TxtEmailToSmsUserName"
        Me.TxtEmailToSmsUserName.Size = New System.Drawing.Size(228, 22)
        Me.TxtEmailToSmsUserName.TabIndex = 19
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(5, 93)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(123, 16)
        Me.Label24.TabIndex = 18
        Me.Label24.Text = "Nazwa użytkownika"
        '
        'TxtEmailToSmsAdresBramki
        '
        Me.TxtEmailToSmsAdresBramki.Location = New System.Drawing.Point(8, 48)
        Me.TxtEmailToSmsAdresBramki.MaxLength = 100
        Me.TxtEmailToSmsAdresBramki.Name = "TxtEmailToSmsAdresBramki"
        Me.TxtEmailToSmsAdresBramki.Size = New System.Drawing.Size(228, 22)
        Me.TxtEmailToSmsAdresBramki.TabIndex = 17
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(5, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(128, 16)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Adres E-mail bramki"
        '
        'TabEksport
        '
        Me.TabEksport.Controls.Add(Me.GBoxEksport)
        Me.TabEksport.Location = New System.Drawing.Point(4, 25)
        Me.TabEksport.Name = "TabEksport"
        Me.TabEksport.Size = New System.Drawing.Size(691, 460)
        Me.TabEksport.TabIndex = 4
        Me.TabEksport.Text = "Eksport"
        Me.TabEksport.UseVisualStyleBackColor = True
        '
        'GBoxEksport
        '
        Me.GBoxEksport.Controls.Add(Me.TxtNrKonta2XXEksport)
        Me.GBoxEksport.Controls.Add(Me.Label27)
        Me.GBoxEksport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxEksport.Location = New System.Drawing.Point(0, 0)
        Me.GBoxEksport.Name = "GBoxEksport"
        Me.GBoxEksport.Size = New System.Drawing.Size(691, 460)
        Me.GBoxEksport.TabIndex = 0
        Me.GBoxEksport.TabStop = False
        '
        'TxtNrKonta2XXEksport
        '
        Me.TxtNrKonta2XXEksport.Location = New System.Drawing.Point(19, 42)
        Me.TxtNrKonta2XXEksport.MaxLength = 50
        Me.TxtNrKonta2XXEksport.Name = "TxtNrKonta2XXEksport"
        Me.TxtNrKonta2XXEksport.Size = New System.Drawing.Size(245, 22)
        Me.TxtNrKonta2XXEksport.TabIndex = 1
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(16, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(242, 16)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Numer konta 2XX-X w innych systemach"
        '
        'frmGlobalConfig
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(699, 526)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGlobalConfig"
        Me.Text = "Konfiguracja"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxKsiegowosc.ResumeLayout(False)
        Me.GBoxKsiegowosc.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.TabKsiegi.ResumeLayout(False)
        Me.GBoxPod.ResumeLayout(False)
        Me.GBoxPod.PerformLayout()
        Me.TabFirma.ResumeLayout(False)
        Me.GBoxFirma.ResumeLayout(False)
        Me.GBoxFirma.PerformLayout()
        Me.CtxMnuFirmaPkd.ResumeLayout(False)
        Me.TabZasoby.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabKodyQr.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabDokumentyCzynszowe.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabGlosowania.ResumeLayout(False)
        Me.GBoxGlosowania.ResumeLayout(False)
        Me.GBoxGlosowania.PerformLayout()
        Me.TabEmailToSms.ResumeLayout(False)
        Me.GBoxEmailToSms.ResumeLayout(False)
        Me.GBoxEmailToSms.PerformLayout()
        Me.TabEksport.ResumeLayout(False)
        Me.GBoxEksport.ResumeLayout(False)
        Me.GBoxEksport.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBoxKsiegowosc As System.Windows.Forms.GroupBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents CboTypVatDokumentowCzynszowych As System.Windows.Forms.ComboBox
    Friend WithEvents ChkAuto45 As System.Windows.Forms.CheckBox
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabKsiegi As System.Windows.Forms.TabPage
    Friend WithEvents TabZasoby As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNazwaPowierzchniDod2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwaPowierzchniDod As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwaPowierzchni As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabFirma As System.Windows.Forms.TabPage
    Friend WithEvents GBoxFirma As System.Windows.Forms.GroupBox
    Friend WithEvents TxtFirmaPowiat As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaWojewodztwo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaRegon As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaNip As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaPoczta As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaKodPocztowy As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaMiejscowosc As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaNrLokalu As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaNrDomu As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaUlica As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaGmina As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaKraj As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaWww As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaTelefon As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GBoxPod As System.Windows.Forms.GroupBox
    Friend WithEvents ChkFirmaVat As System.Windows.Forms.CheckBox
    Friend WithEvents CboFirmaVatTypOkresu As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaUrzadSkarbowy As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaTelefonPod As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TabEmailToSms As System.Windows.Forms.TabPage
    Friend WithEvents GBoxEmailToSms As System.Windows.Forms.GroupBox
    Friend WithEvents TxtEmailToSmsParams As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TxtEmailToSmsUserPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TxtEmailToSmsUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TxtEmailToSmsAdresBramki As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtFirmaUrzadSkarbowyKod As System.Windows.Forms.TextBox
    Friend WithEvents LblKodUS As System.Windows.Forms.Label
    Friend WithEvents LblPkd As System.Windows.Forms.Label
    Friend WithEvents LstFirmaPkd As System.Windows.Forms.ListBox
    Friend WithEvents TxtFirmaKrs As System.Windows.Forms.TextBox
    Friend WithEvents LblKrs As System.Windows.Forms.Label
    Friend WithEvents CtxMnuFirmaPkd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuFirmaPkdAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuFirmaPkdDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabEksport As System.Windows.Forms.TabPage
    Friend WithEvents GBoxEksport As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNrKonta2XXEksport As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CboPowierzchniaLokalu As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TabKodyQr As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TxtQrCodeTrescWezwPotw As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents ChkQrCodeShow As CheckBox
    Friend WithEvents TabDokumentyCzynszowe As TabPage
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents ChkDokCzPowZbDokPodzialNaBudynki As CheckBox
    Friend WithEvents Label29 As Label
    Friend WithEvents TxtDokCzPowZbDokOpisKwotyRazemDodatnia As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents TxtDokCzPozZbDokOpisKwotyRazemUjemna As TextBox
    Friend WithEvents ChkDokCzPowZbDokOpisKwotyRazemPokaz As CheckBox
    Friend WithEvents TxtQrCodeTrescDokCzPowZbDok As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents TxtDokCzPowZbDokTytul As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents TxtQrCodeOpis As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents TabGlosowania As TabPage
    Friend WithEvents GBoxGlosowania As GroupBox
    Friend WithEvents ChkGlosEmailDaty As CheckBox
    Friend WithEvents Label35 As Label
    Friend WithEvents TxtGlosEmailTekst As TextBox
    Friend WithEvents BtKodUS As Button
    Friend WithEvents CboKsefService As ComboBox
    Friend WithEvents ChkKsef As CheckBox
    Friend WithEvents Label36 As Label
    Friend WithEvents TxtKsefApp As TextBox
    Friend WithEvents BtKsefApp As Button
    Friend WithEvents TxtKsefOpis As Label
    Friend WithEvents TxtFirmaKodKraju As TextBox
    Friend WithEvents CboStatusPodatnika As ComboBox
    Friend WithEvents Label37 As Label
    Friend WithEvents ChkKsefSend As CheckBox
    Friend WithEvents TxtZwolnieniePrzepis As TextBox
    Friend WithEvents LblPrzepisZwolnienia As Label
    Friend WithEvents CboZwolnienie As ComboBox
    Friend WithEvents Label38 As Label
    Friend WithEvents LblTypVatDokumentowCzynszowych As Label
End Class
