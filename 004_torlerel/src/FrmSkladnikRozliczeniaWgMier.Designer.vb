Partial Class frmSkladnikRozliczeniaWgMier
    Inherits torlerel.frmBaseItem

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
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents CboStawkaVat As System.Windows.Forms.ComboBox
    Friend WithEvents LblStawkaVat As System.Windows.Forms.Label
    Friend WithEvents CboJm As System.Windows.Forms.ComboBox
    Friend WithEvents LblJm As System.Windows.Forms.Label
    Friend WithEvents TxtNazwaSkladnika As System.Windows.Forms.Label
    Friend WithEvents LblNazwaSkladnika As System.Windows.Forms.Label
    Friend WithEvents LblJmBezMiernikow As System.Windows.Forms.Label
    Friend WithEvents LblIloscBezMiernikow As System.Windows.Forms.Label
    Friend WithEvents LblIloscBezMiernikowNa As System.Windows.Forms.Label
    Friend WithEvents CboJmBezMiernikow As System.Windows.Forms.ComboBox
    Friend WithEvents TxtIloscBezMiernikow As System.Windows.Forms.TextBox
    Friend WithEvents TxtCenaNetto As System.Windows.Forms.TextBox
    Friend WithEvents LblCenaNetto As System.Windows.Forms.Label
    Friend WithEvents GBoxRoznice As System.Windows.Forms.GroupBox
    Friend WithEvents ChkRozliczBezMiernikow As System.Windows.Forms.CheckBox
    Friend WithEvents CboKluczRoznic As System.Windows.Forms.ComboBox
    Friend WithEvents LblKluczRoznic As System.Windows.Forms.Label
    Friend WithEvents RbIloscBezMiernikowSr As System.Windows.Forms.RadioButton
    Friend WithEvents RbIloscBezMiernikowWskaz As System.Windows.Forms.RadioButton
    Friend WithEvents ChkRozliczRoznice As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxBezMiernikow As System.Windows.Forms.GroupBox
    Friend WithEvents TxtWrNettoKosztow As System.Windows.Forms.TextBox
    Friend WithEvents ChkZaliczki As System.Windows.Forms.CheckBox
    Friend WithEvents TxtRozniceUjemne As System.Windows.Forms.TextBox
    Friend WithEvents LblRozniceDod As System.Windows.Forms.Label
    Friend WithEvents LblRozniceUjemne As System.Windows.Forms.Label
    Friend WithEvents TxtRozniceDod As System.Windows.Forms.TextBox
    Friend WithEvents RbOkrZalOkrLokalu As System.Windows.Forms.RadioButton
    Friend WithEvents RbOkrZalOkrRozliczenia As System.Windows.Forms.RadioButton
    Friend WithEvents ChkNiedoboryBezMiernikow As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtDataDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtDataOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkObInfEnCieplna As System.Windows.Forms.CheckBox
    Friend WithEvents BtObInfEnCieplna As System.Windows.Forms.Button
    Friend WithEvents BtWyliczCene As System.Windows.Forms.Button
    Friend WithEvents LblWrNettoKosztow As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSkladnikRozliczeniaWgMier))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
        Me.RbOkrZalOkrLokalu = New System.Windows.Forms.RadioButton()
        Me.RbOkrZalOkrRozliczenia = New System.Windows.Forms.RadioButton()
        Me.ChkZaliczki = New System.Windows.Forms.CheckBox()
        Me.TxtCenaNetto = New System.Windows.Forms.TextBox()
        Me.LblCenaNetto = New System.Windows.Forms.Label()
        Me.CboStawkaVat = New System.Windows.Forms.ComboBox()
        Me.LblStawkaVat = New System.Windows.Forms.Label()
        Me.CboJm = New System.Windows.Forms.ComboBox()
        Me.LblJm = New System.Windows.Forms.Label()
        Me.TxtNazwaSkladnika = New System.Windows.Forms.Label()
        Me.LblNazwaSkladnika = New System.Windows.Forms.Label()
        Me.GBoxBezMiernikow = New System.Windows.Forms.GroupBox()
        Me.RbIloscBezMiernikowWskaz = New System.Windows.Forms.RadioButton()
        Me.RbIloscBezMiernikowSr = New System.Windows.Forms.RadioButton()
        Me.LblJmBezMiernikow = New System.Windows.Forms.Label()
        Me.LblIloscBezMiernikow = New System.Windows.Forms.Label()
        Me.LblIloscBezMiernikowNa = New System.Windows.Forms.Label()
        Me.CboJmBezMiernikow = New System.Windows.Forms.ComboBox()
        Me.TxtIloscBezMiernikow = New System.Windows.Forms.TextBox()
        Me.GBoxRoznice = New System.Windows.Forms.GroupBox()
        Me.ChkObInfEnCieplna = New System.Windows.Forms.CheckBox()
        Me.BtObInfEnCieplna = New System.Windows.Forms.Button()
        Me.ChkNiedoboryBezMiernikow = New System.Windows.Forms.CheckBox()
        Me.LblRozniceDod = New System.Windows.Forms.Label()
        Me.LblRozniceUjemne = New System.Windows.Forms.Label()
        Me.TxtRozniceDod = New System.Windows.Forms.TextBox()
        Me.TxtRozniceUjemne = New System.Windows.Forms.TextBox()
        Me.TxtWrNettoKosztow = New System.Windows.Forms.TextBox()
        Me.LblWrNettoKosztow = New System.Windows.Forms.Label()
        Me.ChkRozliczRoznice = New System.Windows.Forms.CheckBox()
        Me.ChkRozliczBezMiernikow = New System.Windows.Forms.CheckBox()
        Me.CboKluczRoznic = New System.Windows.Forms.ComboBox()
        Me.LblKluczRoznic = New System.Windows.Forms.Label()
        Me.BtWyliczCene = New System.Windows.Forms.Button()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.GBoxBezMiernikow.SuspendLayout()
        Me.GBoxRoznice.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxRoznice)
        Me.PanelFill.Controls.Add(Me.GBoxBezMiernikow)
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(678, 670)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.BtWyliczCene)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.DtDataDo)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.DtDataOd)
        Me.GBox01.Controls.Add(Me.RbOkrZalOkrLokalu)
        Me.GBox01.Controls.Add(Me.RbOkrZalOkrRozliczenia)
        Me.GBox01.Controls.Add(Me.ChkZaliczki)
        Me.GBox01.Controls.Add(Me.TxtCenaNetto)
        Me.GBox01.Controls.Add(Me.LblCenaNetto)
        Me.GBox01.Controls.Add(Me.CboStawkaVat)
        Me.GBox01.Controls.Add(Me.LblStawkaVat)
        Me.GBox01.Controls.Add(Me.CboJm)
        Me.GBox01.Controls.Add(Me.LblJm)
        Me.GBox01.Controls.Add(Me.TxtNazwaSkladnika)
        Me.GBox01.Controls.Add(Me.LblNazwaSkladnika)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(678, 211)
        Me.GBox01.TabIndex = 1
        Me.GBox01.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(554, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Do dnia"
        '
        'DtDataDo
        '
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDo.Location = New System.Drawing.Point(557, 47)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(103, 22)
        Me.DtDataDo.TabIndex = 57
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(440, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Od dnia"
        '
        'DtDataOd
        '
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOd.Location = New System.Drawing.Point(443, 48)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(103, 22)
        Me.DtDataOd.TabIndex = 55
        '
        'RbOkrZalOkrLokalu
        '
        Me.RbOkrZalOkrLokalu.AutoSize = True
        Me.RbOkrZalOkrLokalu.Location = New System.Drawing.Point(469, 96)
        Me.RbOkrZalOkrLokalu.Name = "RbOkrZalOkrLokalu"
        Me.RbOkrZalOkrLokalu.Size = New System.Drawing.Size(177, 21)
        Me.RbOkrZalOkrLokalu.TabIndex = 1
        Me.RbOkrZalOkrLokalu.TabStop = True
        Me.RbOkrZalOkrLokalu.Text = "z okresu płatnika lokalu"
        Me.RbOkrZalOkrLokalu.UseVisualStyleBackColor = True
        '
        'RbOkrZalOkrRozliczenia
        '
        Me.RbOkrZalOkrRozliczenia.AutoSize = True
        Me.RbOkrZalOkrRozliczenia.Location = New System.Drawing.Point(269, 96)
        Me.RbOkrZalOkrRozliczenia.Name = "RbOkrZalOkrRozliczenia"
        Me.RbOkrZalOkrRozliczenia.Size = New System.Drawing.Size(129, 21)
        Me.RbOkrZalOkrRozliczenia.TabIndex = 1
        Me.RbOkrZalOkrRozliczenia.TabStop = True
        Me.RbOkrZalOkrRozliczenia.Text = "z całego okresu"
        Me.RbOkrZalOkrRozliczenia.UseVisualStyleBackColor = True
        '
        'ChkZaliczki
        '
        Me.ChkZaliczki.AutoSize = True
        Me.ChkZaliczki.Location = New System.Drawing.Point(19, 96)
        Me.ChkZaliczki.Name = "ChkZaliczki"
        Me.ChkZaliczki.Size = New System.Drawing.Size(146, 21)
        Me.ChkZaliczki.TabIndex = 0
        Me.ChkZaliczki.Text = "Uwzględnij zaliczki"
        Me.ChkZaliczki.UseVisualStyleBackColor = True
        '
        'TxtCenaNetto
        '
        Me.TxtCenaNetto.Location = New System.Drawing.Point(269, 158)
        Me.TxtCenaNetto.MaxLength = 12
        Me.TxtCenaNetto.Name = "TxtCenaNetto"
        Me.TxtCenaNetto.Size = New System.Drawing.Size(103, 22)
        Me.TxtCenaNetto.TabIndex = 3
        Me.TxtCenaNetto.Tag = "DEFAULT"
        Me.TxtCenaNetto.Text = "0,00"
        Me.TxtCenaNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblCenaNetto
        '
        Me.LblCenaNetto.AutoSize = True
        Me.LblCenaNetto.Location = New System.Drawing.Point(266, 136)
        Me.LblCenaNetto.Name = "LblCenaNetto"
        Me.LblCenaNetto.Size = New System.Drawing.Size(77, 17)
        Me.LblCenaNetto.TabIndex = 37
        Me.LblCenaNetto.Text = "Cena netto"
        Me.LblCenaNetto.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CboStawkaVat
        '
        Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStawkaVat.Location = New System.Drawing.Point(155, 158)
        Me.CboStawkaVat.Name = "CboStawkaVat"
        Me.CboStawkaVat.Size = New System.Drawing.Size(103, 24)
        Me.CboStawkaVat.TabIndex = 2
        '
        'LblStawkaVat
        '
        Me.LblStawkaVat.AutoSize = True
        Me.LblStawkaVat.Location = New System.Drawing.Point(155, 136)
        Me.LblStawkaVat.Name = "LblStawkaVat"
        Me.LblStawkaVat.Size = New System.Drawing.Size(76, 17)
        Me.LblStawkaVat.TabIndex = 28
        Me.LblStawkaVat.Text = "Stawka vat"
        '
        'CboJm
        '
        Me.CboJm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJm.Location = New System.Drawing.Point(19, 158)
        Me.CboJm.Name = "CboJm"
        Me.CboJm.Size = New System.Drawing.Size(120, 24)
        Me.CboJm.TabIndex = 1
        Me.CboJm.Tag = ""
        '
        'LblJm
        '
        Me.LblJm.AutoSize = True
        Me.LblJm.Location = New System.Drawing.Point(19, 136)
        Me.LblJm.Name = "LblJm"
        Me.LblJm.Size = New System.Drawing.Size(34, 17)
        Me.LblJm.TabIndex = 24
        Me.LblJm.Text = "J.m."
        '
        'TxtNazwaSkladnika
        '
        Me.TxtNazwaSkladnika.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwaSkladnika.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNazwaSkladnika.Location = New System.Drawing.Point(19, 47)
        Me.TxtNazwaSkladnika.Name = "TxtNazwaSkladnika"
        Me.TxtNazwaSkladnika.Size = New System.Drawing.Size(417, 23)
        Me.TxtNazwaSkladnika.TabIndex = 0
        Me.TxtNazwaSkladnika.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNazwaSkladnika
        '
        Me.LblNazwaSkladnika.AutoSize = True
        Me.LblNazwaSkladnika.Location = New System.Drawing.Point(19, 25)
        Me.LblNazwaSkladnika.Name = "LblNazwaSkladnika"
        Me.LblNazwaSkladnika.Size = New System.Drawing.Size(61, 17)
        Me.LblNazwaSkladnika.TabIndex = 20
        Me.LblNazwaSkladnika.Text = "Składnik"
        '
        'GBoxBezMiernikow
        '
        Me.GBoxBezMiernikow.Controls.Add(Me.RbIloscBezMiernikowWskaz)
        Me.GBoxBezMiernikow.Controls.Add(Me.RbIloscBezMiernikowSr)
        Me.GBoxBezMiernikow.Controls.Add(Me.LblJmBezMiernikow)
        Me.GBoxBezMiernikow.Controls.Add(Me.LblIloscBezMiernikow)
        Me.GBoxBezMiernikow.Controls.Add(Me.LblIloscBezMiernikowNa)
        Me.GBoxBezMiernikow.Controls.Add(Me.CboJmBezMiernikow)
        Me.GBoxBezMiernikow.Controls.Add(Me.TxtIloscBezMiernikow)
        Me.GBoxBezMiernikow.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxBezMiernikow.Location = New System.Drawing.Point(0, 211)
        Me.GBoxBezMiernikow.Name = "GBoxBezMiernikow"
        Me.GBoxBezMiernikow.Size = New System.Drawing.Size(678, 108)
        Me.GBoxBezMiernikow.TabIndex = 2
        Me.GBoxBezMiernikow.TabStop = False
        Me.GBoxBezMiernikow.Text = "Wielkość zużycia dla lokali nieopomiarowanych"
        '
        'RbIloscBezMiernikowWskaz
        '
        Me.RbIloscBezMiernikowWskaz.Location = New System.Drawing.Point(147, 41)
        Me.RbIloscBezMiernikowWskaz.Name = "RbIloscBezMiernikowWskaz"
        Me.RbIloscBezMiernikowWskaz.Size = New System.Drawing.Size(101, 28)
        Me.RbIloscBezMiernikowWskaz.TabIndex = 5
        Me.RbIloscBezMiernikowWskaz.Text = "Wskazana"
        '
        'RbIloscBezMiernikowSr
        '
        Me.RbIloscBezMiernikowSr.Location = New System.Drawing.Point(19, 41)
        Me.RbIloscBezMiernikowSr.Name = "RbIloscBezMiernikowSr"
        Me.RbIloscBezMiernikowSr.Size = New System.Drawing.Size(91, 27)
        Me.RbIloscBezMiernikowSr.TabIndex = 4
        Me.RbIloscBezMiernikowSr.Text = "Średnia"
        '
        'LblJmBezMiernikow
        '
        Me.LblJmBezMiernikow.Location = New System.Drawing.Point(469, 27)
        Me.LblJmBezMiernikow.Name = "LblJmBezMiernikow"
        Me.LblJmBezMiernikow.Size = New System.Drawing.Size(173, 19)
        Me.LblJmBezMiernikow.TabIndex = 43
        Me.LblJmBezMiernikow.Text = "Przelicznik"
        '
        'LblIloscBezMiernikow
        '
        Me.LblIloscBezMiernikow.Location = New System.Drawing.Point(291, 27)
        Me.LblIloscBezMiernikow.Name = "LblIloscBezMiernikow"
        Me.LblIloscBezMiernikow.Size = New System.Drawing.Size(115, 19)
        Me.LblIloscBezMiernikow.TabIndex = 42
        Me.LblIloscBezMiernikow.Text = "Ilość"
        Me.LblIloscBezMiernikow.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblIloscBezMiernikowNa
        '
        Me.LblIloscBezMiernikowNa.Location = New System.Drawing.Point(440, 50)
        Me.LblIloscBezMiernikowNa.Name = "LblIloscBezMiernikowNa"
        Me.LblIloscBezMiernikowNa.Size = New System.Drawing.Size(29, 19)
        Me.LblIloscBezMiernikowNa.TabIndex = 41
        Me.LblIloscBezMiernikowNa.Text = "na"
        '
        'CboJmBezMiernikow
        '
        Me.CboJmBezMiernikow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJmBezMiernikow.Location = New System.Drawing.Point(469, 46)
        Me.CboJmBezMiernikow.Name = "CboJmBezMiernikow"
        Me.CboJmBezMiernikow.Size = New System.Drawing.Size(191, 24)
        Me.CboJmBezMiernikow.TabIndex = 7
        '
        'TxtIloscBezMiernikow
        '
        Me.TxtIloscBezMiernikow.Location = New System.Drawing.Point(291, 46)
        Me.TxtIloscBezMiernikow.MaxLength = 12
        Me.TxtIloscBezMiernikow.Name = "TxtIloscBezMiernikow"
        Me.TxtIloscBezMiernikow.Size = New System.Drawing.Size(115, 22)
        Me.TxtIloscBezMiernikow.TabIndex = 6
        Me.TxtIloscBezMiernikow.Text = "0,00"
        Me.TxtIloscBezMiernikow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GBoxRoznice
        '
        Me.GBoxRoznice.Controls.Add(Me.ChkObInfEnCieplna)
        Me.GBoxRoznice.Controls.Add(Me.BtObInfEnCieplna)
        Me.GBoxRoznice.Controls.Add(Me.ChkNiedoboryBezMiernikow)
        Me.GBoxRoznice.Controls.Add(Me.LblRozniceDod)
        Me.GBoxRoznice.Controls.Add(Me.LblRozniceUjemne)
        Me.GBoxRoznice.Controls.Add(Me.TxtRozniceDod)
        Me.GBoxRoznice.Controls.Add(Me.TxtRozniceUjemne)
        Me.GBoxRoznice.Controls.Add(Me.TxtWrNettoKosztow)
        Me.GBoxRoznice.Controls.Add(Me.LblWrNettoKosztow)
        Me.GBoxRoznice.Controls.Add(Me.ChkRozliczRoznice)
        Me.GBoxRoznice.Controls.Add(Me.ChkRozliczBezMiernikow)
        Me.GBoxRoznice.Controls.Add(Me.CboKluczRoznic)
        Me.GBoxRoznice.Controls.Add(Me.LblKluczRoznic)
        Me.GBoxRoznice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxRoznice.Location = New System.Drawing.Point(0, 319)
        Me.GBoxRoznice.Name = "GBoxRoznice"
        Me.GBoxRoznice.Size = New System.Drawing.Size(678, 351)
        Me.GBoxRoznice.TabIndex = 3
        Me.GBoxRoznice.TabStop = False
        Me.GBoxRoznice.Text = "Rozliczenie różnic (niedobory / nadwyżki / dod. koszty)"
        '
        'ChkObInfEnCieplna
        '
        Me.ChkObInfEnCieplna.AutoSize = True
        Me.ChkObInfEnCieplna.Location = New System.Drawing.Point(19, 289)
        Me.ChkObInfEnCieplna.Name = "ChkObInfEnCieplna"
        Me.ChkObInfEnCieplna.Size = New System.Drawing.Size(265, 21)
        Me.ChkObInfEnCieplna.TabIndex = 67
        Me.ChkObInfEnCieplna.Text = "Obowiązek informacyjny (en. cieplna)"
        Me.ChkObInfEnCieplna.UseVisualStyleBackColor = True
        '
        'BtObInfEnCieplna
        '
        Me.BtObInfEnCieplna.Location = New System.Drawing.Point(302, 281)
        Me.BtObInfEnCieplna.Name = "BtObInfEnCieplna"
        Me.BtObInfEnCieplna.Size = New System.Drawing.Size(120, 34)
        Me.BtObInfEnCieplna.TabIndex = 66
        Me.BtObInfEnCieplna.Tag = "OB_INF_EN_CIEPLNA"
        Me.BtObInfEnCieplna.Text = "Parametry"
        Me.BtObInfEnCieplna.UseVisualStyleBackColor = True
        '
        'ChkNiedoboryBezMiernikow
        '
        Me.ChkNiedoboryBezMiernikow.AutoSize = True
        Me.ChkNiedoboryBezMiernikow.Location = New System.Drawing.Point(48, 231)
        Me.ChkNiedoboryBezMiernikow.Name = "ChkNiedoboryBezMiernikow"
        Me.ChkNiedoboryBezMiernikow.Size = New System.Drawing.Size(604, 21)
        Me.ChkNiedoboryBezMiernikow.TabIndex = 57
        Me.ChkNiedoboryBezMiernikow.Text = "Całość niedoborów / nadwyżek / dodatkowych kosztów przypisz lokalom nieopomiarowan" & _
    "ym"
        '
        'LblRozniceDod
        '
        Me.LblRozniceDod.Location = New System.Drawing.Point(450, 132)
        Me.LblRozniceDod.Name = "LblRozniceDod"
        Me.LblRozniceDod.Size = New System.Drawing.Size(204, 19)
        Me.LblRozniceDod.TabIndex = 56
        Me.LblRozniceDod.Text = "Etykieta kosztów (> 0)"
        '
        'LblRozniceUjemne
        '
        Me.LblRozniceUjemne.Location = New System.Drawing.Point(235, 132)
        Me.LblRozniceUjemne.Name = "LblRozniceUjemne"
        Me.LblRozniceUjemne.Size = New System.Drawing.Size(201, 19)
        Me.LblRozniceUjemne.TabIndex = 55
        Me.LblRozniceUjemne.Text = "Etykieta kosztów (< 0)"
        '
        'TxtRozniceDod
        '
        Me.TxtRozniceDod.Location = New System.Drawing.Point(453, 154)
        Me.TxtRozniceDod.MaxLength = 30
        Me.TxtRozniceDod.Name = "TxtRozniceDod"
        Me.TxtRozniceDod.Size = New System.Drawing.Size(207, 22)
        Me.TxtRozniceDod.TabIndex = 54
        '
        'TxtRozniceUjemne
        '
        Me.TxtRozniceUjemne.Location = New System.Drawing.Point(235, 154)
        Me.TxtRozniceUjemne.MaxLength = 30
        Me.TxtRozniceUjemne.Name = "TxtRozniceUjemne"
        Me.TxtRozniceUjemne.Size = New System.Drawing.Size(201, 22)
        Me.TxtRozniceUjemne.TabIndex = 53
        '
        'TxtWrNettoKosztow
        '
        Me.TxtWrNettoKosztow.Location = New System.Drawing.Point(19, 88)
        Me.TxtWrNettoKosztow.MaxLength = 12
        Me.TxtWrNettoKosztow.Name = "TxtWrNettoKosztow"
        Me.TxtWrNettoKosztow.Size = New System.Drawing.Size(137, 22)
        Me.TxtWrNettoKosztow.TabIndex = 9
        Me.TxtWrNettoKosztow.Tag = "DEFAULT"
        Me.TxtWrNettoKosztow.Text = "0,00"
        Me.TxtWrNettoKosztow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblWrNettoKosztow
        '
        Me.LblWrNettoKosztow.Location = New System.Drawing.Point(24, 69)
        Me.LblWrNettoKosztow.Name = "LblWrNettoKosztow"
        Me.LblWrNettoKosztow.Size = New System.Drawing.Size(132, 19)
        Me.LblWrNettoKosztow.TabIndex = 52
        Me.LblWrNettoKosztow.Text = "Wartość kosztów"
        Me.LblWrNettoKosztow.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ChkRozliczRoznice
        '
        Me.ChkRozliczRoznice.Location = New System.Drawing.Point(19, 28)
        Me.ChkRozliczRoznice.Name = "ChkRozliczRoznice"
        Me.ChkRozliczRoznice.Size = New System.Drawing.Size(310, 32)
        Me.ChkRozliczRoznice.TabIndex = 8
        Me.ChkRozliczRoznice.Text = "Rozlicz niedobory / nadwyżki / dod. koszty"
        '
        'ChkRozliczBezMiernikow
        '
        Me.ChkRozliczBezMiernikow.AutoSize = True
        Me.ChkRozliczBezMiernikow.Location = New System.Drawing.Point(19, 193)
        Me.ChkRozliczBezMiernikow.Name = "ChkRozliczBezMiernikow"
        Me.ChkRozliczBezMiernikow.Size = New System.Drawing.Size(594, 21)
        Me.ChkRozliczBezMiernikow.TabIndex = 11
        Me.ChkRozliczBezMiernikow.Text = "Lokale nieopomiarowane uczestniczą w rozliczeniu niedoborów / nadwyżek / dod. kos" & _
    "ztów"
        '
        'CboKluczRoznic
        '
        Me.CboKluczRoznic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKluczRoznic.Location = New System.Drawing.Point(235, 88)
        Me.CboKluczRoznic.Name = "CboKluczRoznic"
        Me.CboKluczRoznic.Size = New System.Drawing.Size(425, 24)
        Me.CboKluczRoznic.TabIndex = 10
        '
        'LblKluczRoznic
        '
        Me.LblKluczRoznic.Location = New System.Drawing.Point(235, 69)
        Me.LblKluczRoznic.Name = "LblKluczRoznic"
        Me.LblKluczRoznic.Size = New System.Drawing.Size(419, 19)
        Me.LblKluczRoznic.TabIndex = 50
        Me.LblKluczRoznic.Text = "Klucz podziałowy (niedobory / nadwyżki / dod. koszty)"
        '
        'BtWyliczCene
        '
        Me.BtWyliczCene.Location = New System.Drawing.Point(378, 152)
        Me.BtWyliczCene.Name = "BtWyliczCene"
        Me.BtWyliczCene.Size = New System.Drawing.Size(120, 34)
        Me.BtWyliczCene.TabIndex = 67
        Me.BtWyliczCene.Tag = "WYLICZ_CENE"
        Me.BtWyliczCene.Text = "Wylicz cenę"
        Me.BtWyliczCene.UseVisualStyleBackColor = True
        '
        'frmSkladnikRozliczeniaWgMier
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(678, 707)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSkladnikRozliczeniaWgMier"
        Me.Text = "Parametry składnika do rozliczenia"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.GBoxBezMiernikow.ResumeLayout(False)
        Me.GBoxBezMiernikow.PerformLayout()
        Me.GBoxRoznice.ResumeLayout(False)
        Me.GBoxRoznice.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
