<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFiltrSrodkiTrwale
    Inherits torlerel.frmBaseItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFiltrSrodkiTrwale))
        Me.BtDostawca = New System.Windows.Forms.Button()
        Me.TxtDostawca = New System.Windows.Forms.Label()
        Me.ChkDostawca = New System.Windows.Forms.CheckBox()
        Me.CboOwner = New System.Windows.Forms.ComboBox()
        Me.ChkOwner = New System.Windows.Forms.CheckBox()
        Me.RbLikwidacjaNie = New System.Windows.Forms.RadioButton()
        Me.RbLikwidacjaTak = New System.Windows.Forms.RadioButton()
        Me.ChkLikwidacja = New System.Windows.Forms.CheckBox()
        Me.CboRodzajST = New System.Windows.Forms.ComboBox()
        Me.ChkRodzajST = New System.Windows.Forms.CheckBox()
        Me.DtDataNabyciaDo = New torlerel.PVDtPicker()
        Me.DtDataNabyciaOd = New torlerel.PVDtPicker()
        Me.ChkDataNabycia = New System.Windows.Forms.CheckBox()
        Me.GBoxNazwa = New System.Windows.Forms.GroupBox()
        Me.ChkNazwa = New System.Windows.Forms.CheckBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.TxtSymbolKST = New System.Windows.Forms.TextBox()
        Me.CHKSymbolKST = New System.Windows.Forms.CheckBox()
        Me.CboSposobNabyciaST = New System.Windows.Forms.ComboBox()
        Me.ChkSposobNabyciaST = New System.Windows.Forms.CheckBox()
        Me.CboGrupaST = New System.Windows.Forms.ComboBox()
        Me.ChkGrupaST = New System.Windows.Forms.CheckBox()
        Me.CboPodgrupaST = New System.Windows.Forms.ComboBox()
        Me.ChkPodgrupaST = New System.Windows.Forms.CheckBox()
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.CboMetodaAmortyzacjiST = New System.Windows.Forms.ComboBox()
        Me.ChkMetodaAmortyzacjiST = New System.Windows.Forms.CheckBox()
        Me.CboCzestotliwosc = New System.Windows.Forms.ComboBox()
        Me.ChkCzestotliwosc = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxNazwa.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxNazwa)
        Me.PanelFill.Size = New System.Drawing.Size(950, 397)
        '
        'BtDostawca
        '
        Me.BtDostawca.ImageIndex = 0
        Me.BtDostawca.ImageList = Me.ImgList
        Me.BtDostawca.Location = New System.Drawing.Point(903, 249)
        Me.BtDostawca.Name = "BtDostawca"
        Me.BtDostawca.Size = New System.Drawing.Size(28, 26)
        Me.BtDostawca.TabIndex = 2
        Me.BtDostawca.Tag = "DOSTAWCA"
        '
        'TxtDostawca
        '
        Me.TxtDostawca.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDostawca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtDostawca.Location = New System.Drawing.Point(9, 251)
        Me.TxtDostawca.Name = "TxtDostawca"
        Me.TxtDostawca.Size = New System.Drawing.Size(888, 23)
        Me.TxtDostawca.TabIndex = 1
        Me.TxtDostawca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkDostawca
        '
        Me.ChkDostawca.AutoSize = True
        Me.ChkDostawca.Location = New System.Drawing.Point(9, 228)
        Me.ChkDostawca.Name = "ChkDostawca"
        Me.ChkDostawca.Size = New System.Drawing.Size(154, 20)
        Me.ChkDostawca.TabIndex = 0
        Me.ChkDostawca.Text = "Dostawca / wytwórca"
        '
        'CboOwner
        '
        Me.CboOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOwner.Location = New System.Drawing.Point(629, 321)
        Me.CboOwner.Name = "CboOwner"
        Me.CboOwner.Size = New System.Drawing.Size(302, 24)
        Me.CboOwner.TabIndex = 1
        '
        'ChkOwner
        '
        Me.ChkOwner.AutoSize = True
        Me.ChkOwner.Location = New System.Drawing.Point(629, 295)
        Me.ChkOwner.Name = "ChkOwner"
        Me.ChkOwner.Size = New System.Drawing.Size(96, 20)
        Me.ChkOwner.TabIndex = 0
        Me.ChkOwner.Text = "Użytkownik"
        '
        'RbLikwidacjaNie
        '
        Me.RbLikwidacjaNie.AutoSize = True
        Me.RbLikwidacjaNie.Location = New System.Drawing.Point(490, 323)
        Me.RbLikwidacjaNie.Name = "RbLikwidacjaNie"
        Me.RbLikwidacjaNie.Size = New System.Drawing.Size(49, 20)
        Me.RbLikwidacjaNie.TabIndex = 2
        Me.RbLikwidacjaNie.Text = "Nie"
        '
        'RbLikwidacjaTak
        '
        Me.RbLikwidacjaTak.AutoSize = True
        Me.RbLikwidacjaTak.Checked = True
        Me.RbLikwidacjaTak.Location = New System.Drawing.Point(425, 322)
        Me.RbLikwidacjaTak.Name = "RbLikwidacjaTak"
        Me.RbLikwidacjaTak.Size = New System.Drawing.Size(52, 20)
        Me.RbLikwidacjaTak.TabIndex = 1
        Me.RbLikwidacjaTak.TabStop = True
        Me.RbLikwidacjaTak.Text = "Tak"
        '
        'ChkLikwidacja
        '
        Me.ChkLikwidacja.AutoSize = True
        Me.ChkLikwidacja.Location = New System.Drawing.Point(317, 324)
        Me.ChkLikwidacja.Name = "ChkLikwidacja"
        Me.ChkLikwidacja.Size = New System.Drawing.Size(92, 20)
        Me.ChkLikwidacja.TabIndex = 0
        Me.ChkLikwidacja.Text = "Likwidacja"
        '
        'CboRodzajST
        '
        Me.CboRodzajST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajST.Location = New System.Drawing.Point(629, 53)
        Me.CboRodzajST.Name = "CboRodzajST"
        Me.CboRodzajST.Size = New System.Drawing.Size(302, 24)
        Me.CboRodzajST.TabIndex = 1
        '
        'ChkRodzajST
        '
        Me.ChkRodzajST.AutoSize = True
        Me.ChkRodzajST.Location = New System.Drawing.Point(629, 29)
        Me.ChkRodzajST.Name = "ChkRodzajST"
        Me.ChkRodzajST.Size = New System.Drawing.Size(72, 20)
        Me.ChkRodzajST.TabIndex = 0
        Me.ChkRodzajST.Text = "Rodzaj"
        '
        'DtDataNabyciaDo
        '
        Me.DtDataNabyciaDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataNabyciaDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataNabyciaDo.Location = New System.Drawing.Point(120, 320)
        Me.DtDataNabyciaDo.Name = "DtDataNabyciaDo"
        Me.DtDataNabyciaDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataNabyciaDo.TabIndex = 4
        Me.DtDataNabyciaDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataNabyciaOd
        '
        Me.DtDataNabyciaOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataNabyciaOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataNabyciaOd.Location = New System.Drawing.Point(9, 320)
        Me.DtDataNabyciaOd.Name = "DtDataNabyciaOd"
        Me.DtDataNabyciaOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataNabyciaOd.TabIndex = 3
        Me.DtDataNabyciaOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'ChkDataNabycia
        '
        Me.ChkDataNabycia.AutoSize = True
        Me.ChkDataNabycia.Location = New System.Drawing.Point(9, 295)
        Me.ChkDataNabycia.Name = "ChkDataNabycia"
        Me.ChkDataNabycia.Size = New System.Drawing.Size(109, 20)
        Me.ChkDataNabycia.TabIndex = 0
        Me.ChkDataNabycia.Text = "Data nabycia"
        '
        'GBoxNazwa
        '
        Me.GBoxNazwa.Controls.Add(Me.RbLikwidacjaNie)
        Me.GBoxNazwa.Controls.Add(Me.CboOwner)
        Me.GBoxNazwa.Controls.Add(Me.ChkOwner)
        Me.GBoxNazwa.Controls.Add(Me.DtDataNabyciaDo)
        Me.GBoxNazwa.Controls.Add(Me.RbLikwidacjaTak)
        Me.GBoxNazwa.Controls.Add(Me.BtDostawca)
        Me.GBoxNazwa.Controls.Add(Me.DtDataNabyciaOd)
        Me.GBoxNazwa.Controls.Add(Me.CboCzestotliwosc)
        Me.GBoxNazwa.Controls.Add(Me.ChkLikwidacja)
        Me.GBoxNazwa.Controls.Add(Me.TxtDostawca)
        Me.GBoxNazwa.Controls.Add(Me.ChkDostawca)
        Me.GBoxNazwa.Controls.Add(Me.ChkDataNabycia)
        Me.GBoxNazwa.Controls.Add(Me.ChkCzestotliwosc)
        Me.GBoxNazwa.Controls.Add(Me.CboMetodaAmortyzacjiST)
        Me.GBoxNazwa.Controls.Add(Me.ChkMetodaAmortyzacjiST)
        Me.GBoxNazwa.Controls.Add(Me.CboPodgrupaST)
        Me.GBoxNazwa.Controls.Add(Me.ChkPodgrupaST)
        Me.GBoxNazwa.Controls.Add(Me.CboGrupaST)
        Me.GBoxNazwa.Controls.Add(Me.ChkGrupaST)
        Me.GBoxNazwa.Controls.Add(Me.CboSposobNabyciaST)
        Me.GBoxNazwa.Controls.Add(Me.ChkSposobNabyciaST)
        Me.GBoxNazwa.Controls.Add(Me.CboRodzajST)
        Me.GBoxNazwa.Controls.Add(Me.ChkRodzajST)
        Me.GBoxNazwa.Controls.Add(Me.TxtSymbolKST)
        Me.GBoxNazwa.Controls.Add(Me.CHKSymbolKST)
        Me.GBoxNazwa.Controls.Add(Me.TxtNazwa)
        Me.GBoxNazwa.Controls.Add(Me.ChkNazwa)
        Me.GBoxNazwa.Location = New System.Drawing.Point(3, 3)
        Me.GBoxNazwa.Name = "GBoxNazwa"
        Me.GBoxNazwa.Size = New System.Drawing.Size(940, 389)
        Me.GBoxNazwa.TabIndex = 36
        Me.GBoxNazwa.TabStop = False
        Me.GBoxNazwa.Text = "Środek trwały"
        '
        'ChkNazwa
        '
        Me.ChkNazwa.AutoSize = True
        Me.ChkNazwa.Location = New System.Drawing.Point(9, 27)
        Me.ChkNazwa.Name = "ChkNazwa"
        Me.ChkNazwa.Size = New System.Drawing.Size(70, 20)
        Me.ChkNazwa.TabIndex = 0
        Me.ChkNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(9, 53)
        Me.TxtNazwa.MaxLength = 50
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(302, 22)
        Me.TxtNazwa.TabIndex = 1
        '
        'TxtSymbolKST
        '
        Me.TxtSymbolKST.Location = New System.Drawing.Point(317, 53)
        Me.TxtSymbolKST.MaxLength = 50
        Me.TxtSymbolKST.Name = "TxtSymbolKST"
        Me.TxtSymbolKST.Size = New System.Drawing.Size(306, 22)
        Me.TxtSymbolKST.TabIndex = 1
        '
        'CHKSymbolKST
        '
        Me.CHKSymbolKST.AutoSize = True
        Me.CHKSymbolKST.Location = New System.Drawing.Point(317, 27)
        Me.CHKSymbolKST.Name = "CHKSymbolKST"
        Me.CHKSymbolKST.Size = New System.Drawing.Size(104, 20)
        Me.CHKSymbolKST.TabIndex = 0
        Me.CHKSymbolKST.Text = "Symbol KST"
        '
        'CboSposobNabyciaST
        '
        Me.CboSposobNabyciaST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposobNabyciaST.Location = New System.Drawing.Point(629, 120)
        Me.CboSposobNabyciaST.Name = "CboSposobNabyciaST"
        Me.CboSposobNabyciaST.Size = New System.Drawing.Size(302, 24)
        Me.CboSposobNabyciaST.TabIndex = 3
        '
        'ChkSposobNabyciaST
        '
        Me.ChkSposobNabyciaST.AutoSize = True
        Me.ChkSposobNabyciaST.Location = New System.Drawing.Point(629, 95)
        Me.ChkSposobNabyciaST.Name = "ChkSposobNabyciaST"
        Me.ChkSposobNabyciaST.Size = New System.Drawing.Size(128, 20)
        Me.ChkSposobNabyciaST.TabIndex = 2
        Me.ChkSposobNabyciaST.Text = "Sposób nabycia"
        '
        'CboGrupaST
        '
        Me.CboGrupaST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboGrupaST.Location = New System.Drawing.Point(9, 120)
        Me.CboGrupaST.Name = "CboGrupaST"
        Me.CboGrupaST.Size = New System.Drawing.Size(302, 24)
        Me.CboGrupaST.TabIndex = 5
        '
        'ChkGrupaST
        '
        Me.ChkGrupaST.AutoSize = True
        Me.ChkGrupaST.Location = New System.Drawing.Point(9, 95)
        Me.ChkGrupaST.Name = "ChkGrupaST"
        Me.ChkGrupaST.Size = New System.Drawing.Size(66, 20)
        Me.ChkGrupaST.TabIndex = 4
        Me.ChkGrupaST.Text = "Grupa"
        '
        'CboPodgrupaST
        '
        Me.CboPodgrupaST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPodgrupaST.Location = New System.Drawing.Point(317, 120)
        Me.CboPodgrupaST.Name = "CboPodgrupaST"
        Me.CboPodgrupaST.Size = New System.Drawing.Size(302, 24)
        Me.CboPodgrupaST.TabIndex = 7
        '
        'ChkPodgrupaST
        '
        Me.ChkPodgrupaST.AutoSize = True
        Me.ChkPodgrupaST.Location = New System.Drawing.Point(317, 95)
        Me.ChkPodgrupaST.Name = "ChkPodgrupaST"
        Me.ChkPodgrupaST.Size = New System.Drawing.Size(89, 20)
        Me.ChkPodgrupaST.TabIndex = 6
        Me.ChkPodgrupaST.Text = "Podgrupa"
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "Open16.ico")
        '
        'CboMetodaAmortyzacjiST
        '
        Me.CboMetodaAmortyzacjiST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMetodaAmortyzacjiST.Location = New System.Drawing.Point(9, 188)
        Me.CboMetodaAmortyzacjiST.Name = "CboMetodaAmortyzacjiST"
        Me.CboMetodaAmortyzacjiST.Size = New System.Drawing.Size(302, 24)
        Me.CboMetodaAmortyzacjiST.TabIndex = 9
        '
        'ChkMetodaAmortyzacjiST
        '
        Me.ChkMetodaAmortyzacjiST.AutoSize = True
        Me.ChkMetodaAmortyzacjiST.Location = New System.Drawing.Point(9, 163)
        Me.ChkMetodaAmortyzacjiST.Name = "ChkMetodaAmortyzacjiST"
        Me.ChkMetodaAmortyzacjiST.Size = New System.Drawing.Size(146, 20)
        Me.ChkMetodaAmortyzacjiST.TabIndex = 8
        Me.ChkMetodaAmortyzacjiST.Text = "Metoda amortyzacji"
        '
        'CboCzestotliwosc
        '
        Me.CboCzestotliwosc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCzestotliwosc.Location = New System.Drawing.Point(317, 188)
        Me.CboCzestotliwosc.Name = "CboCzestotliwosc"
        Me.CboCzestotliwosc.Size = New System.Drawing.Size(302, 24)
        Me.CboCzestotliwosc.TabIndex = 11
        '
        'ChkCzestotliwosc
        '
        Me.ChkCzestotliwosc.AutoSize = True
        Me.ChkCzestotliwosc.Location = New System.Drawing.Point(317, 163)
        Me.ChkCzestotliwosc.Name = "ChkCzestotliwosc"
        Me.ChkCzestotliwosc.Size = New System.Drawing.Size(181, 20)
        Me.ChkCzestotliwosc.TabIndex = 10
        Me.ChkCzestotliwosc.Text = "Częstotliwość amortyzacji"
        '
        'FrmFiltrSrodkiTrwale
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(950, 434)
        Me.Name = "FrmFiltrSrodkiTrwale"
        Me.Text = "Kryteria przeglądania - środki trwałe"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxNazwa.ResumeLayout(False)
        Me.GBoxNazwa.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtDostawca As System.Windows.Forms.Button
    Friend WithEvents TxtDostawca As System.Windows.Forms.Label
    Friend WithEvents ChkDostawca As System.Windows.Forms.CheckBox
    Friend WithEvents CboOwner As System.Windows.Forms.ComboBox
    Friend WithEvents ChkOwner As System.Windows.Forms.CheckBox
    Friend WithEvents RbLikwidacjaNie As System.Windows.Forms.RadioButton
    Friend WithEvents RbLikwidacjaTak As System.Windows.Forms.RadioButton
    Friend WithEvents ChkLikwidacja As System.Windows.Forms.CheckBox
    Friend WithEvents CboRodzajST As System.Windows.Forms.ComboBox
    Friend WithEvents ChkRodzajST As System.Windows.Forms.CheckBox
    Friend WithEvents DtDataNabyciaDo As torlerel.PVDtPicker
    Friend WithEvents DtDataNabyciaOd As torlerel.PVDtPicker
    Friend WithEvents ChkDataNabycia As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxNazwa As System.Windows.Forms.GroupBox
    Friend WithEvents ChkNazwa As System.Windows.Forms.CheckBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents TxtSymbolKST As System.Windows.Forms.TextBox
    Friend WithEvents CHKSymbolKST As System.Windows.Forms.CheckBox
    Friend WithEvents CboPodgrupaST As System.Windows.Forms.ComboBox
    Friend WithEvents ChkPodgrupaST As System.Windows.Forms.CheckBox
    Friend WithEvents CboGrupaST As System.Windows.Forms.ComboBox
    Friend WithEvents ChkGrupaST As System.Windows.Forms.CheckBox
    Friend WithEvents CboSposobNabyciaST As System.Windows.Forms.ComboBox
    Friend WithEvents ChkSposobNabyciaST As System.Windows.Forms.CheckBox
    Friend WithEvents ImgList As System.Windows.Forms.ImageList
    Friend WithEvents CboMetodaAmortyzacjiST As System.Windows.Forms.ComboBox
    Friend WithEvents ChkMetodaAmortyzacjiST As System.Windows.Forms.CheckBox
    Friend WithEvents CboCzestotliwosc As System.Windows.Forms.ComboBox
    Friend WithEvents ChkCzestotliwosc As System.Windows.Forms.CheckBox
End Class
