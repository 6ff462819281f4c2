<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKonto
    Inherits torlerel.frmBaseDbItem

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKonto))
        Me.GBoxOgolne = New System.Windows.Forms.GroupBox()
        Me.ChkWymuszajCechy = New System.Windows.Forms.CheckBox()
        Me.CboGrupaCechy = New System.Windows.Forms.ComboBox()
        Me.ChkGrupaCechy = New System.Windows.Forms.CheckBox()
        Me.CboTypAPPK = New System.Windows.Forms.ComboBox()
        Me.LblTypAPPK = New System.Windows.Forms.Label()
        Me.LblNrKonta4 = New System.Windows.Forms.Label()
        Me.TxtNrKonta4 = New System.Windows.Forms.TextBox()
        Me.ChkPowiazanie = New System.Windows.Forms.CheckBox()
        Me.BtPowiazanie = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtPowiazanie = New System.Windows.Forms.TextBox()
        Me.TxtNrKontaNad = New System.Windows.Forms.TextBox()
        Me.CboSlownik = New System.Windows.Forms.ComboBox()
        Me.ChkAktywne = New System.Windows.Forms.CheckBox()
        Me.ChkSlownikowe = New System.Windows.Forms.CheckBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.LblNr = New System.Windows.Forms.Label()
        Me.TxtNr = New System.Windows.Forms.TextBox()
        Me.LblRachunekbankowy = New System.Windows.Forms.Label()
        Me.CboRachunekBankowy = New System.Windows.Forms.ComboBox()
        Me.TxtNrKontaMaOdsetek = New System.Windows.Forms.TextBox()
        Me.LblNrKontaMaOdsetek = New System.Windows.Forms.Label()
        Me.CboRodzajOdsetek = New System.Windows.Forms.ComboBox()
        Me.ChkRozrachunkowe = New System.Windows.Forms.CheckBox()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabOgolne = New System.Windows.Forms.TabPage()
        Me.TabRozrachunki = New System.Windows.Forms.TabPage()
        Me.GBoxRozrachunki = New System.Windows.Forms.GroupBox()
        Me.LblRozrachunkiInfo = New System.Windows.Forms.Label()
        Me.TabJpk = New System.Windows.Forms.TabPage()
        Me.GBoxJpk = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.BtJpk_Kr_Pd_S_12_3 = New System.Windows.Forms.Button()
        Me.BtJpk_Kr_Pd_S_12_2 = New System.Windows.Forms.Button()
        Me.BTJpk_Kr_Pd_S_12_1 = New System.Windows.Forms.Button()
        Me.TxtJpk_Kr_Pd_S_12_3 = New System.Windows.Forms.Label()
        Me.LblOpisJpk_Kr_Pd_S_12_3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtJpk_Kr_Pd_S_12_2 = New System.Windows.Forms.Label()
        Me.LblOpisJpk_Kr_Pd_S_12_2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtJpk_Kr_Pd_S_12_1 = New System.Windows.Forms.Label()
        Me.LblOpisJpk_Kr_Pd_S_12_1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBoxOgolne.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabOgolne.SuspendLayout()
        Me.TabRozrachunki.SuspendLayout()
        Me.GBoxRozrachunki.SuspendLayout()
        Me.TabJpk.SuspendLayout()
        Me.GBoxJpk.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(556, 445)
        '
        'GBoxOgolne
        '
        Me.GBoxOgolne.Controls.Add(Me.ChkWymuszajCechy)
        Me.GBoxOgolne.Controls.Add(Me.CboGrupaCechy)
        Me.GBoxOgolne.Controls.Add(Me.ChkGrupaCechy)
        Me.GBoxOgolne.Controls.Add(Me.CboTypAPPK)
        Me.GBoxOgolne.Controls.Add(Me.LblTypAPPK)
        Me.GBoxOgolne.Controls.Add(Me.LblNrKonta4)
        Me.GBoxOgolne.Controls.Add(Me.TxtNrKonta4)
        Me.GBoxOgolne.Controls.Add(Me.ChkPowiazanie)
        Me.GBoxOgolne.Controls.Add(Me.BtPowiazanie)
        Me.GBoxOgolne.Controls.Add(Me.TxtPowiazanie)
        Me.GBoxOgolne.Controls.Add(Me.TxtNrKontaNad)
        Me.GBoxOgolne.Controls.Add(Me.CboSlownik)
        Me.GBoxOgolne.Controls.Add(Me.ChkAktywne)
        Me.GBoxOgolne.Controls.Add(Me.ChkSlownikowe)
        Me.GBoxOgolne.Controls.Add(Me.TxtNazwa)
        Me.GBoxOgolne.Controls.Add(Me.LblNazwa)
        Me.GBoxOgolne.Controls.Add(Me.LblNr)
        Me.GBoxOgolne.Controls.Add(Me.TxtNr)
        Me.GBoxOgolne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOgolne.Location = New System.Drawing.Point(3, 3)
        Me.GBoxOgolne.Name = "GBoxOgolne"
        Me.GBoxOgolne.Size = New System.Drawing.Size(542, 410)
        Me.GBoxOgolne.TabIndex = 100
        Me.GBoxOgolne.TabStop = False
        '
        'ChkWymuszajCechy
        '
        Me.ChkWymuszajCechy.AutoSize = True
        Me.ChkWymuszajCechy.Location = New System.Drawing.Point(287, 309)
        Me.ChkWymuszajCechy.Name = "ChkWymuszajCechy"
        Me.ChkWymuszajCechy.Size = New System.Drawing.Size(194, 20)
        Me.ChkWymuszajCechy.TabIndex = 38
        Me.ChkWymuszajCechy.Text = "Wymuszaj stosowanie cech"
        '
        'CboGrupaCechy
        '
        Me.CboGrupaCechy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboGrupaCechy.Location = New System.Drawing.Point(14, 307)
        Me.CboGrupaCechy.Name = "CboGrupaCechy"
        Me.CboGrupaCechy.Size = New System.Drawing.Size(267, 24)
        Me.CboGrupaCechy.TabIndex = 37
        '
        'ChkGrupaCechy
        '
        Me.ChkGrupaCechy.AutoSize = True
        Me.ChkGrupaCechy.Location = New System.Drawing.Point(14, 280)
        Me.ChkGrupaCechy.Name = "ChkGrupaCechy"
        Me.ChkGrupaCechy.Size = New System.Drawing.Size(255, 20)
        Me.ChkGrupaCechy.TabIndex = 36
        Me.ChkGrupaCechy.Text = "Zezwalaj na stosowanie cech zapisów"
        '
        'CboTypAPPK
        '
        Me.CboTypAPPK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypAPPK.Location = New System.Drawing.Point(149, 42)
        Me.CboTypAPPK.Name = "CboTypAPPK"
        Me.CboTypAPPK.Size = New System.Drawing.Size(276, 24)
        Me.CboTypAPPK.TabIndex = 2
        '
        'LblTypAPPK
        '
        Me.LblTypAPPK.AutoSize = True
        Me.LblTypAPPK.Location = New System.Drawing.Point(149, 21)
        Me.LblTypAPPK.Name = "LblTypAPPK"
        Me.LblTypAPPK.Size = New System.Drawing.Size(86, 16)
        Me.LblTypAPPK.TabIndex = 35
        Me.LblTypAPPK.Text = "Rodzaj konta"
        '
        'LblNrKonta4
        '
        Me.LblNrKonta4.AutoSize = True
        Me.LblNrKonta4.Location = New System.Drawing.Point(11, 352)
        Me.LblNrKonta4.Name = "LblNrKonta4"
        Me.LblNrKonta4.Size = New System.Drawing.Size(127, 16)
        Me.LblNrKonta4.TabIndex = 34
        Me.LblNrKonta4.Text = "Nr konta w ukł. rodz."
        '
        'TxtNrKonta4
        '
        Me.TxtNrKonta4.Location = New System.Drawing.Point(14, 372)
        Me.TxtNrKonta4.MaxLength = 50
        Me.TxtNrKonta4.Name = "TxtNrKonta4"
        Me.TxtNrKonta4.Size = New System.Drawing.Size(134, 22)
        Me.TxtNrKonta4.TabIndex = 10
        '
        'ChkPowiazanie
        '
        Me.ChkPowiazanie.AutoSize = True
        Me.ChkPowiazanie.Location = New System.Drawing.Point(14, 210)
        Me.ChkPowiazanie.Name = "ChkPowiazanie"
        Me.ChkPowiazanie.Size = New System.Drawing.Size(202, 20)
        Me.ChkPowiazanie.TabIndex = 7
        Me.ChkPowiazanie.Text = "Konto powiązane z zasobami"
        '
        'BtPowiazanie
        '
        Me.BtPowiazanie.ImageIndex = 0
        Me.BtPowiazanie.ImageList = Me.ImgListBt
        Me.BtPowiazanie.Location = New System.Drawing.Point(498, 234)
        Me.BtPowiazanie.Name = "BtPowiazanie"
        Me.BtPowiazanie.Size = New System.Drawing.Size(29, 24)
        Me.BtPowiazanie.TabIndex = 9
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "Delete16.ico")
        '
        'TxtPowiazanie
        '
        Me.TxtPowiazanie.Location = New System.Drawing.Point(14, 235)
        Me.TxtPowiazanie.MaxLength = 200
        Me.TxtPowiazanie.Name = "TxtPowiazanie"
        Me.TxtPowiazanie.ReadOnly = True
        Me.TxtPowiazanie.Size = New System.Drawing.Size(477, 22)
        Me.TxtPowiazanie.TabIndex = 8
        '
        'TxtNrKontaNad
        '
        Me.TxtNrKontaNad.Enabled = False
        Me.TxtNrKontaNad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtNrKontaNad.Location = New System.Drawing.Point(14, 42)
        Me.TxtNrKontaNad.MaxLength = 50
        Me.TxtNrKontaNad.Name = "TxtNrKontaNad"
        Me.TxtNrKontaNad.Size = New System.Drawing.Size(48, 23)
        Me.TxtNrKontaNad.TabIndex = 0
        Me.TxtNrKontaNad.Tag = ""
        Me.TxtNrKontaNad.Text = "204-"
        Me.TxtNrKontaNad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboSlownik
        '
        Me.CboSlownik.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSlownik.Location = New System.Drawing.Point(14, 165)
        Me.CboSlownik.Name = "CboSlownik"
        Me.CboSlownik.Size = New System.Drawing.Size(513, 24)
        Me.CboSlownik.TabIndex = 5
        '
        'ChkAktywne
        '
        Me.ChkAktywne.Location = New System.Drawing.Point(440, 39)
        Me.ChkAktywne.Name = "ChkAktywne"
        Me.ChkAktywne.Size = New System.Drawing.Size(87, 28)
        Me.ChkAktywne.TabIndex = 6
        Me.ChkAktywne.Text = "Aktywne"
        '
        'ChkSlownikowe
        '
        Me.ChkSlownikowe.AutoSize = True
        Me.ChkSlownikowe.Location = New System.Drawing.Point(14, 140)
        Me.ChkSlownikowe.Name = "ChkSlownikowe"
        Me.ChkSlownikowe.Size = New System.Drawing.Size(103, 20)
        Me.ChkSlownikowe.TabIndex = 4
        Me.ChkSlownikowe.Text = "Słownikowe"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 97)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(513, 22)
        Me.TxtNazwa.TabIndex = 3
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(14, 78)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 14)
        Me.LblNazwa.TabIndex = 4
        Me.LblNazwa.Text = "Nazwa"
        '
        'LblNr
        '
        Me.LblNr.Location = New System.Drawing.Point(14, 23)
        Me.LblNr.Name = "LblNr"
        Me.LblNr.Size = New System.Drawing.Size(120, 14)
        Me.LblNr.TabIndex = 1
        Me.LblNr.Text = "Nr konta"
        '
        'TxtNr
        '
        Me.TxtNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtNr.Location = New System.Drawing.Point(62, 42)
        Me.TxtNr.MaxLength = 4
        Me.TxtNr.Name = "TxtNr"
        Me.TxtNr.Size = New System.Drawing.Size(77, 23)
        Me.TxtNr.TabIndex = 1
        Me.TxtNr.Tag = ""
        '
        'LblRachunekbankowy
        '
        Me.LblRachunekbankowy.Location = New System.Drawing.Point(12, 85)
        Me.LblRachunekbankowy.Name = "LblRachunekbankowy"
        Me.LblRachunekbankowy.Size = New System.Drawing.Size(458, 19)
        Me.LblRachunekbankowy.TabIndex = 32
        Me.LblRachunekbankowy.Text = "Rachunek bankowy dla wpłat"
        '
        'CboRachunekBankowy
        '
        Me.CboRachunekBankowy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRachunekBankowy.Location = New System.Drawing.Point(14, 107)
        Me.CboRachunekBankowy.Name = "CboRachunekBankowy"
        Me.CboRachunekBankowy.Size = New System.Drawing.Size(514, 24)
        Me.CboRachunekBankowy.TabIndex = 8
        '
        'TxtNrKontaMaOdsetek
        '
        Me.TxtNrKontaMaOdsetek.Location = New System.Drawing.Point(284, 47)
        Me.TxtNrKontaMaOdsetek.MaxLength = 50
        Me.TxtNrKontaMaOdsetek.Name = "TxtNrKontaMaOdsetek"
        Me.TxtNrKontaMaOdsetek.Size = New System.Drawing.Size(244, 22)
        Me.TxtNrKontaMaOdsetek.TabIndex = 7
        '
        'LblNrKontaMaOdsetek
        '
        Me.LblNrKontaMaOdsetek.Location = New System.Drawing.Point(284, 28)
        Me.LblNrKontaMaOdsetek.Name = "LblNrKontaMaOdsetek"
        Me.LblNrKontaMaOdsetek.Size = New System.Drawing.Size(194, 14)
        Me.LblNrKontaMaOdsetek.TabIndex = 15
        Me.LblNrKontaMaOdsetek.Text = "Nr konta odsetek (MA)"
        '
        'CboRodzajOdsetek
        '
        Me.CboRodzajOdsetek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajOdsetek.Location = New System.Drawing.Point(14, 47)
        Me.CboRodzajOdsetek.Name = "CboRodzajOdsetek"
        Me.CboRodzajOdsetek.Size = New System.Drawing.Size(256, 24)
        Me.CboRodzajOdsetek.TabIndex = 6
        '
        'ChkRozrachunkowe
        '
        Me.ChkRozrachunkowe.Location = New System.Drawing.Point(14, 24)
        Me.ChkRozrachunkowe.Name = "ChkRozrachunkowe"
        Me.ChkRozrachunkowe.Size = New System.Drawing.Size(126, 27)
        Me.ChkRozrachunkowe.TabIndex = 5
        Me.ChkRozrachunkowe.Text = "Rozrachunki"
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabOgolne)
        Me.Tab.Controls.Add(Me.TabRozrachunki)
        Me.Tab.Controls.Add(Me.TabJpk)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(556, 445)
        Me.Tab.TabIndex = 101
        '
        'TabOgolne
        '
        Me.TabOgolne.Controls.Add(Me.GBoxOgolne)
        Me.TabOgolne.Location = New System.Drawing.Point(4, 25)
        Me.TabOgolne.Name = "TabOgolne"
        Me.TabOgolne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOgolne.Size = New System.Drawing.Size(548, 416)
        Me.TabOgolne.TabIndex = 0
        Me.TabOgolne.Text = "Ogólne"
        Me.TabOgolne.UseVisualStyleBackColor = True
        '
        'TabRozrachunki
        '
        Me.TabRozrachunki.Controls.Add(Me.GBoxRozrachunki)
        Me.TabRozrachunki.Location = New System.Drawing.Point(4, 25)
        Me.TabRozrachunki.Name = "TabRozrachunki"
        Me.TabRozrachunki.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRozrachunki.Size = New System.Drawing.Size(548, 416)
        Me.TabRozrachunki.TabIndex = 1
        Me.TabRozrachunki.Text = "Rozrachunki"
        Me.TabRozrachunki.UseVisualStyleBackColor = True
        '
        'GBoxRozrachunki
        '
        Me.GBoxRozrachunki.Controls.Add(Me.LblRozrachunkiInfo)
        Me.GBoxRozrachunki.Controls.Add(Me.CboRodzajOdsetek)
        Me.GBoxRozrachunki.Controls.Add(Me.TxtNrKontaMaOdsetek)
        Me.GBoxRozrachunki.Controls.Add(Me.LblRachunekbankowy)
        Me.GBoxRozrachunki.Controls.Add(Me.LblNrKontaMaOdsetek)
        Me.GBoxRozrachunki.Controls.Add(Me.ChkRozrachunkowe)
        Me.GBoxRozrachunki.Controls.Add(Me.CboRachunekBankowy)
        Me.GBoxRozrachunki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxRozrachunki.Location = New System.Drawing.Point(3, 3)
        Me.GBoxRozrachunki.Name = "GBoxRozrachunki"
        Me.GBoxRozrachunki.Size = New System.Drawing.Size(542, 410)
        Me.GBoxRozrachunki.TabIndex = 0
        Me.GBoxRozrachunki.TabStop = False
        '
        'LblRozrachunkiInfo
        '
        Me.LblRozrachunkiInfo.Location = New System.Drawing.Point(14, 148)
        Me.LblRozrachunkiInfo.Name = "LblRozrachunkiInfo"
        Me.LblRozrachunkiInfo.Size = New System.Drawing.Size(514, 116)
        Me.LblRozrachunkiInfo.TabIndex = 33
        '
        'TabJpk
        '
        Me.TabJpk.Controls.Add(Me.GBoxJpk)
        Me.TabJpk.Location = New System.Drawing.Point(4, 25)
        Me.TabJpk.Name = "TabJpk"
        Me.TabJpk.Padding = New System.Windows.Forms.Padding(3)
        Me.TabJpk.Size = New System.Drawing.Size(548, 416)
        Me.TabJpk.TabIndex = 2
        Me.TabJpk.Text = "Znaczniki JPK"
        Me.TabJpk.UseVisualStyleBackColor = True
        '
        'GBoxJpk
        '
        Me.GBoxJpk.Controls.Add(Me.Button1)
        Me.GBoxJpk.Controls.Add(Me.Button2)
        Me.GBoxJpk.Controls.Add(Me.Button3)
        Me.GBoxJpk.Controls.Add(Me.BtJpk_Kr_Pd_S_12_3)
        Me.GBoxJpk.Controls.Add(Me.BtJpk_Kr_Pd_S_12_2)
        Me.GBoxJpk.Controls.Add(Me.BTJpk_Kr_Pd_S_12_1)
        Me.GBoxJpk.Controls.Add(Me.TxtJpk_Kr_Pd_S_12_3)
        Me.GBoxJpk.Controls.Add(Me.LblOpisJpk_Kr_Pd_S_12_3)
        Me.GBoxJpk.Controls.Add(Me.Label9)
        Me.GBoxJpk.Controls.Add(Me.TxtJpk_Kr_Pd_S_12_2)
        Me.GBoxJpk.Controls.Add(Me.LblOpisJpk_Kr_Pd_S_12_2)
        Me.GBoxJpk.Controls.Add(Me.Label6)
        Me.GBoxJpk.Controls.Add(Me.TxtJpk_Kr_Pd_S_12_1)
        Me.GBoxJpk.Controls.Add(Me.LblOpisJpk_Kr_Pd_S_12_1)
        Me.GBoxJpk.Controls.Add(Me.Label1)
        Me.GBoxJpk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxJpk.Location = New System.Drawing.Point(3, 3)
        Me.GBoxJpk.Name = "GBoxJpk"
        Me.GBoxJpk.Size = New System.Drawing.Size(542, 410)
        Me.GBoxJpk.TabIndex = 2
        Me.GBoxJpk.TabStop = False
        '
        'Button1
        '
        Me.Button1.ImageIndex = 1
        Me.Button1.ImageList = Me.ImgListBt
        Me.Button1.Location = New System.Drawing.Point(502, 287)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(29, 24)
        Me.Button1.TabIndex = 60
        Me.Button1.Tag = "S_12_3_DELETE"
        '
        'Button2
        '
        Me.Button2.ImageIndex = 1
        Me.Button2.ImageList = Me.ImgListBt
        Me.Button2.Location = New System.Drawing.Point(502, 164)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(29, 24)
        Me.Button2.TabIndex = 59
        Me.Button2.Tag = "S_12_2_DELETE"
        '
        'Button3
        '
        Me.Button3.ImageIndex = 1
        Me.Button3.ImageList = Me.ImgListBt
        Me.Button3.Location = New System.Drawing.Point(502, 44)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(29, 24)
        Me.Button3.TabIndex = 58
        Me.Button3.Tag = "S_12_1_DELETE"
        '
        'BtJpk_Kr_Pd_S_12_3
        '
        Me.BtJpk_Kr_Pd_S_12_3.ImageIndex = 0
        Me.BtJpk_Kr_Pd_S_12_3.ImageList = Me.ImgListBt
        Me.BtJpk_Kr_Pd_S_12_3.Location = New System.Drawing.Point(467, 286)
        Me.BtJpk_Kr_Pd_S_12_3.Name = "BtJpk_Kr_Pd_S_12_3"
        Me.BtJpk_Kr_Pd_S_12_3.Size = New System.Drawing.Size(29, 24)
        Me.BtJpk_Kr_Pd_S_12_3.TabIndex = 57
        Me.BtJpk_Kr_Pd_S_12_3.Tag = "S_12_3"
        '
        'BtJpk_Kr_Pd_S_12_2
        '
        Me.BtJpk_Kr_Pd_S_12_2.ImageIndex = 0
        Me.BtJpk_Kr_Pd_S_12_2.ImageList = Me.ImgListBt
        Me.BtJpk_Kr_Pd_S_12_2.Location = New System.Drawing.Point(467, 163)
        Me.BtJpk_Kr_Pd_S_12_2.Name = "BtJpk_Kr_Pd_S_12_2"
        Me.BtJpk_Kr_Pd_S_12_2.Size = New System.Drawing.Size(29, 24)
        Me.BtJpk_Kr_Pd_S_12_2.TabIndex = 56
        Me.BtJpk_Kr_Pd_S_12_2.Tag = "S_12_2"
        '
        'BTJpk_Kr_Pd_S_12_1
        '
        Me.BTJpk_Kr_Pd_S_12_1.ImageIndex = 0
        Me.BTJpk_Kr_Pd_S_12_1.ImageList = Me.ImgListBt
        Me.BTJpk_Kr_Pd_S_12_1.Location = New System.Drawing.Point(467, 43)
        Me.BTJpk_Kr_Pd_S_12_1.Name = "BTJpk_Kr_Pd_S_12_1"
        Me.BTJpk_Kr_Pd_S_12_1.Size = New System.Drawing.Size(29, 24)
        Me.BTJpk_Kr_Pd_S_12_1.TabIndex = 55
        Me.BTJpk_Kr_Pd_S_12_1.Tag = "S_12_1"
        '
        'TxtJpk_Kr_Pd_S_12_3
        '
        Me.TxtJpk_Kr_Pd_S_12_3.BackColor = System.Drawing.SystemColors.Window
        Me.TxtJpk_Kr_Pd_S_12_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtJpk_Kr_Pd_S_12_3.Location = New System.Drawing.Point(8, 287)
        Me.TxtJpk_Kr_Pd_S_12_3.Name = "TxtJpk_Kr_Pd_S_12_3"
        Me.TxtJpk_Kr_Pd_S_12_3.Size = New System.Drawing.Size(454, 23)
        Me.TxtJpk_Kr_Pd_S_12_3.TabIndex = 54
        Me.TxtJpk_Kr_Pd_S_12_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblOpisJpk_Kr_Pd_S_12_3
        '
        Me.LblOpisJpk_Kr_Pd_S_12_3.Location = New System.Drawing.Point(8, 322)
        Me.LblOpisJpk_Kr_Pd_S_12_3.Name = "LblOpisJpk_Kr_Pd_S_12_3"
        Me.LblOpisJpk_Kr_Pd_S_12_3.Size = New System.Drawing.Size(454, 47)
        Me.LblOpisJpk_Kr_Pd_S_12_3.TabIndex = 53
        Me.LblOpisJpk_Kr_Pd_S_12_3.Text = "-"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 265)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(321, 16)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "Dodatkowy znacznik konta PD (S_12_3)  - opcjonalny"
        '
        'TxtJpk_Kr_Pd_S_12_2
        '
        Me.TxtJpk_Kr_Pd_S_12_2.BackColor = System.Drawing.SystemColors.Window
        Me.TxtJpk_Kr_Pd_S_12_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtJpk_Kr_Pd_S_12_2.Location = New System.Drawing.Point(8, 164)
        Me.TxtJpk_Kr_Pd_S_12_2.Name = "TxtJpk_Kr_Pd_S_12_2"
        Me.TxtJpk_Kr_Pd_S_12_2.Size = New System.Drawing.Size(454, 23)
        Me.TxtJpk_Kr_Pd_S_12_2.TabIndex = 50
        Me.TxtJpk_Kr_Pd_S_12_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblOpisJpk_Kr_Pd_S_12_2
        '
        Me.LblOpisJpk_Kr_Pd_S_12_2.Location = New System.Drawing.Point(8, 199)
        Me.LblOpisJpk_Kr_Pd_S_12_2.Name = "LblOpisJpk_Kr_Pd_S_12_2"
        Me.LblOpisJpk_Kr_Pd_S_12_2.Size = New System.Drawing.Size(454, 47)
        Me.LblOpisJpk_Kr_Pd_S_12_2.TabIndex = 49
        Me.LblOpisJpk_Kr_Pd_S_12_2.Text = "-"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(296, 16)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Dodatkowy znacznik konta (S_12_2) - opcjonalny"
        '
        'TxtJpk_Kr_Pd_S_12_1
        '
        Me.TxtJpk_Kr_Pd_S_12_1.BackColor = System.Drawing.SystemColors.Window
        Me.TxtJpk_Kr_Pd_S_12_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtJpk_Kr_Pd_S_12_1.Location = New System.Drawing.Point(8, 44)
        Me.TxtJpk_Kr_Pd_S_12_1.Name = "TxtJpk_Kr_Pd_S_12_1"
        Me.TxtJpk_Kr_Pd_S_12_1.Size = New System.Drawing.Size(454, 23)
        Me.TxtJpk_Kr_Pd_S_12_1.TabIndex = 46
        Me.TxtJpk_Kr_Pd_S_12_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblOpisJpk_Kr_Pd_S_12_1
        '
        Me.LblOpisJpk_Kr_Pd_S_12_1.Location = New System.Drawing.Point(8, 79)
        Me.LblOpisJpk_Kr_Pd_S_12_1.Name = "LblOpisJpk_Kr_Pd_S_12_1"
        Me.LblOpisJpk_Kr_Pd_S_12_1.Size = New System.Drawing.Size(454, 47)
        Me.LblOpisJpk_Kr_Pd_S_12_1.TabIndex = 45
        Me.LblOpisJpk_Kr_Pd_S_12_1.Text = "-"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 16)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Znacznik konta (S_12_1)"
        '
        'frmKonto
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(556, 482)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKonto"
        Me.Text = "Konto"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxOgolne.ResumeLayout(False)
        Me.GBoxOgolne.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.TabOgolne.ResumeLayout(False)
        Me.TabRozrachunki.ResumeLayout(False)
        Me.GBoxRozrachunki.ResumeLayout(False)
        Me.GBoxRozrachunki.PerformLayout()
        Me.TabJpk.ResumeLayout(False)
        Me.GBoxJpk.ResumeLayout(False)
        Me.GBoxJpk.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBoxOgolne As System.Windows.Forms.GroupBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents ChkSlownikowe As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAktywne As System.Windows.Forms.CheckBox
    Friend WithEvents CboSlownik As System.Windows.Forms.ComboBox
    Friend WithEvents TxtNr As System.Windows.Forms.TextBox
    Friend WithEvents LblNr As System.Windows.Forms.Label
    Friend WithEvents TxtNrKontaNad As System.Windows.Forms.TextBox
    Friend WithEvents ChkRozrachunkowe As System.Windows.Forms.CheckBox
    Friend WithEvents TxtNrKontaMaOdsetek As System.Windows.Forms.TextBox
    Friend WithEvents LblNrKontaMaOdsetek As System.Windows.Forms.Label
    Friend WithEvents ChkPowiazanie As System.Windows.Forms.CheckBox
    Friend WithEvents BtPowiazanie As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents TxtPowiazanie As System.Windows.Forms.TextBox
    Friend WithEvents LblRachunekbankowy As System.Windows.Forms.Label
    Friend WithEvents CboRachunekBankowy As System.Windows.Forms.ComboBox
    Friend WithEvents LblNrKonta4 As System.Windows.Forms.Label
    Friend WithEvents TxtNrKonta4 As System.Windows.Forms.TextBox
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabOgolne As System.Windows.Forms.TabPage
    Friend WithEvents TabRozrachunki As System.Windows.Forms.TabPage
    Friend WithEvents CboTypAPPK As System.Windows.Forms.ComboBox
    Friend WithEvents LblTypAPPK As System.Windows.Forms.Label
    Friend WithEvents GBoxRozrachunki As System.Windows.Forms.GroupBox
    Friend WithEvents LblRozrachunkiInfo As System.Windows.Forms.Label
    Friend WithEvents ChkGrupaCechy As System.Windows.Forms.CheckBox
    Friend WithEvents ChkWymuszajCechy As System.Windows.Forms.CheckBox
    Friend WithEvents CboGrupaCechy As System.Windows.Forms.ComboBox
    Friend WithEvents TabJpk As TabPage
    Friend WithEvents GBoxJpk As GroupBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents BtJpk_Kr_Pd_S_12_3 As Button
    Friend WithEvents BtJpk_Kr_Pd_S_12_2 As Button
    Friend WithEvents BTJpk_Kr_Pd_S_12_1 As Button
    Friend WithEvents TxtJpk_Kr_Pd_S_12_3 As Label
    Friend WithEvents LblOpisJpk_Kr_Pd_S_12_3 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtJpk_Kr_Pd_S_12_2 As Label
    Friend WithEvents LblOpisJpk_Kr_Pd_S_12_2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtJpk_Kr_Pd_S_12_1 As Label
    Friend WithEvents LblOpisJpk_Kr_Pd_S_12_1 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents CboRodzajOdsetek As ComboBox
End Class
