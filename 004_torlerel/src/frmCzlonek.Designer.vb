<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmCzlonek
    Inherits frmBaseDbItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCzlonek))
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.GBoxListV = New System.Windows.Forms.GroupBox()
        Me.ListVLokale = New System.Windows.Forms.ListView()
        Me.CHRola = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHRodzajLokalu = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHAdres = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHPowierzchnia = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHIloscOsob = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHUdzial = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHUdzialWLokalu = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHNumerKw = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxOgolne = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtCzlInfDod = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtCzlPodstawaSkreslenia = New System.Windows.Forms.TextBox()
        Me.DtCzlDataSkreslenia = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtCzlPodstawaPrzyjecia = New System.Windows.Forms.TextBox()
        Me.DtCzlDataPrzyjecia = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtPesel = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtCzlNumer = New System.Windows.Forms.TextBox()
        Me.ChkCzlSkreslony = New System.Windows.Forms.CheckBox()
        Me.CboRodzajCzlonka = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.LblFax = New System.Windows.Forms.Label()
        Me.TxtFax = New System.Windows.Forms.TextBox()
        Me.LblTelefon = New System.Windows.Forms.Label()
        Me.TxtTelefon = New System.Windows.Forms.TextBox()
        Me.TxtPoczta = New System.Windows.Forms.TextBox()
        Me.TxtUlica = New System.Windows.Forms.TextBox()
        Me.TxtMiejscowosc = New System.Windows.Forms.TextBox()
        Me.TxtNazwaSlownika = New System.Windows.Forms.TextBox()
        Me.TxtNrWSlowniku = New System.Windows.Forms.TextBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblPoczta = New System.Windows.Forms.Label()
        Me.LblUlica = New System.Windows.Forms.Label()
        Me.LblMiejscowosc = New System.Windows.Forms.Label()
        Me.CboKraj = New System.Windows.Forms.ComboBox()
        Me.LblKraj = New System.Windows.Forms.Label()
        Me.LblNazwaSlownika = New System.Windows.Forms.Label()
        Me.LblNrWSlowniku = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.GBoxSep = New System.Windows.Forms.GroupBox()
        Me.ChkCzlonek = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.GBoxListV.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxOgolne.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(995, 604)
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.PnlListV)
        Me.PnlMain.Controls.Add(Me.PnlTop)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(995, 604)
        Me.PnlMain.TabIndex = 0
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.GBoxListV)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(0, 400)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(995, 204)
        Me.PnlListV.TabIndex = 2
        '
        'GBoxListV
        '
        Me.GBoxListV.Controls.Add(Me.ListVLokale)
        Me.GBoxListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxListV.Location = New System.Drawing.Point(0, 0)
        Me.GBoxListV.Name = "GBoxListV"
        Me.GBoxListV.Size = New System.Drawing.Size(995, 204)
        Me.GBoxListV.TabIndex = 2
        Me.GBoxListV.TabStop = False
        Me.GBoxListV.Text = "Lokale"
        '
        'ListVLokale
        '
        Me.ListVLokale.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHRola, Me.CHRodzajLokalu, Me.CHAdres, Me.CHUdzialWLokalu, Me.CHPowierzchnia, Me.CHIloscOsob, Me.CHUdzial, Me.CHNumerKw})
        Me.ListVLokale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVLokale.FullRowSelect = True
        Me.ListVLokale.HideSelection = False
        Me.ListVLokale.Location = New System.Drawing.Point(3, 18)
        Me.ListVLokale.MultiSelect = False
        Me.ListVLokale.Name = "ListVLokale"
        Me.ListVLokale.Size = New System.Drawing.Size(989, 183)
        Me.ListVLokale.TabIndex = 1
        Me.ListVLokale.UseCompatibleStateImageBehavior = False
        Me.ListVLokale.View = System.Windows.Forms.View.Details
        '
        'CHRola
        '
        Me.CHRola.Text = "Rola"
        Me.CHRola.Width = 120
        '
        'CHRodzajLokalu
        '
        Me.CHRodzajLokalu.Text = "Rodzaj lokalu"
        Me.CHRodzajLokalu.Width = 200
        '
        'CHAdres
        '
        Me.CHAdres.Text = "Adres"
        Me.CHAdres.Width = 200
        '
        'CHPowierzchnia
        '
        Me.CHPowierzchnia.Text = "Powierzchnia"
        Me.CHPowierzchnia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHPowierzchnia.Width = 100
        '
        'CHIloscOsob
        '
        Me.CHIloscOsob.Text = "Ilość os."
        Me.CHIloscOsob.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHIloscOsob.Width = 80
        '
        'CHUdzial
        '
        Me.CHUdzial.Text = "Udział"
        Me.CHUdzial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHUdzial.Width = 100
        '
        'CHUdzialWLokalu
        '
        Me.CHUdzialWLokalu.Text = "Udział w lok."
        Me.CHUdzialWLokalu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHUdzialWLokalu.Width = 100
        '
        'CHNumerKw
        '
        Me.CHNumerKw.Text = "Numer KW"
        Me.CHNumerKw.Width = 120
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxOgolne)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(995, 400)
        Me.PnlTop.TabIndex = 1
        '
        'GBoxOgolne
        '
        Me.GBoxOgolne.Controls.Add(Me.ChkCzlonek)
        Me.GBoxOgolne.Controls.Add(Me.Label13)
        Me.GBoxOgolne.Controls.Add(Me.TxtCzlInfDod)
        Me.GBoxOgolne.Controls.Add(Me.Label11)
        Me.GBoxOgolne.Controls.Add(Me.TxtCzlPodstawaSkreslenia)
        Me.GBoxOgolne.Controls.Add(Me.DtCzlDataSkreslenia)
        Me.GBoxOgolne.Controls.Add(Me.Label12)
        Me.GBoxOgolne.Controls.Add(Me.Label10)
        Me.GBoxOgolne.Controls.Add(Me.TxtCzlPodstawaPrzyjecia)
        Me.GBoxOgolne.Controls.Add(Me.DtCzlDataPrzyjecia)
        Me.GBoxOgolne.Controls.Add(Me.Label9)
        Me.GBoxOgolne.Controls.Add(Me.Label8)
        Me.GBoxOgolne.Controls.Add(Me.TxtPesel)
        Me.GBoxOgolne.Controls.Add(Me.Label7)
        Me.GBoxOgolne.Controls.Add(Me.TxtCzlNumer)
        Me.GBoxOgolne.Controls.Add(Me.ChkCzlSkreslony)
        Me.GBoxOgolne.Controls.Add(Me.CboRodzajCzlonka)
        Me.GBoxOgolne.Controls.Add(Me.Label6)
        Me.GBoxOgolne.Controls.Add(Me.LblEmail)
        Me.GBoxOgolne.Controls.Add(Me.TxtEmail)
        Me.GBoxOgolne.Controls.Add(Me.LblFax)
        Me.GBoxOgolne.Controls.Add(Me.TxtFax)
        Me.GBoxOgolne.Controls.Add(Me.LblTelefon)
        Me.GBoxOgolne.Controls.Add(Me.TxtTelefon)
        Me.GBoxOgolne.Controls.Add(Me.TxtPoczta)
        Me.GBoxOgolne.Controls.Add(Me.TxtUlica)
        Me.GBoxOgolne.Controls.Add(Me.TxtMiejscowosc)
        Me.GBoxOgolne.Controls.Add(Me.TxtNazwaSlownika)
        Me.GBoxOgolne.Controls.Add(Me.TxtNrWSlowniku)
        Me.GBoxOgolne.Controls.Add(Me.TxtNazwa)
        Me.GBoxOgolne.Controls.Add(Me.LblPoczta)
        Me.GBoxOgolne.Controls.Add(Me.LblUlica)
        Me.GBoxOgolne.Controls.Add(Me.LblMiejscowosc)
        Me.GBoxOgolne.Controls.Add(Me.CboKraj)
        Me.GBoxOgolne.Controls.Add(Me.LblKraj)
        Me.GBoxOgolne.Controls.Add(Me.LblNazwaSlownika)
        Me.GBoxOgolne.Controls.Add(Me.LblNrWSlowniku)
        Me.GBoxOgolne.Controls.Add(Me.LblNazwa)
        Me.GBoxOgolne.Controls.Add(Me.GBoxSep)
        Me.GBoxOgolne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOgolne.Location = New System.Drawing.Point(0, 0)
        Me.GBoxOgolne.Name = "GBoxOgolne"
        Me.GBoxOgolne.Size = New System.Drawing.Size(995, 400)
        Me.GBoxOgolne.TabIndex = 1
        Me.GBoxOgolne.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(495, 139)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(145, 17)
        Me.Label13.TabIndex = 146
        Me.Label13.Text = "Informacje dodatkowe"
        '
        'TxtCzlInfDod
        '
        Me.TxtCzlInfDod.Location = New System.Drawing.Point(495, 159)
        Me.TxtCzlInfDod.MaxLength = 100
        Me.TxtCzlInfDod.Name = "TxtCzlInfDod"
        Me.TxtCzlInfDod.Size = New System.Drawing.Size(485, 22)
        Me.TxtCzlInfDod.TabIndex = 156
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(631, 318)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(175, 17)
        Me.Label11.TabIndex = 145
        Me.Label11.Text = "Podstawa / numer uchwały"
        '
        'TxtCzlPodstawaSkreslenia
        '
        Me.TxtCzlPodstawaSkreslenia.Location = New System.Drawing.Point(631, 338)
        Me.TxtCzlPodstawaSkreslenia.MaxLength = 50
        Me.TxtCzlPodstawaSkreslenia.Name = "TxtCzlPodstawaSkreslenia"
        Me.TxtCzlPodstawaSkreslenia.Size = New System.Drawing.Size(349, 22)
        Me.TxtCzlPodstawaSkreslenia.TabIndex = 155
        '
        'DtCzlDataSkreslenia
        '
        Me.DtCzlDataSkreslenia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtCzlDataSkreslenia.Location = New System.Drawing.Point(495, 338)
        Me.DtCzlDataSkreslenia.Name = "DtCzlDataSkreslenia"
        Me.DtCzlDataSkreslenia.Size = New System.Drawing.Size(118, 22)
        Me.DtCzlDataSkreslenia.TabIndex = 154
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(495, 318)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(106, 17)
        Me.Label12.TabIndex = 144
        Me.Label12.Text = "Data skreślenia"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(631, 79)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(175, 17)
        Me.Label10.TabIndex = 143
        Me.Label10.Text = "Podstawa / numer uchwały"
        '
        'TxtCzlPodstawaPrzyjecia
        '
        Me.TxtCzlPodstawaPrzyjecia.Location = New System.Drawing.Point(631, 99)
        Me.TxtCzlPodstawaPrzyjecia.MaxLength = 50
        Me.TxtCzlPodstawaPrzyjecia.Name = "TxtCzlPodstawaPrzyjecia"
        Me.TxtCzlPodstawaPrzyjecia.Size = New System.Drawing.Size(349, 22)
        Me.TxtCzlPodstawaPrzyjecia.TabIndex = 152
        '
        'DtCzlDataPrzyjecia
        '
        Me.DtCzlDataPrzyjecia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtCzlDataPrzyjecia.Location = New System.Drawing.Point(495, 99)
        Me.DtCzlDataPrzyjecia.Name = "DtCzlDataPrzyjecia"
        Me.DtCzlDataPrzyjecia.Size = New System.Drawing.Size(118, 22)
        Me.DtCzlDataPrzyjecia.TabIndex = 151
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(495, 79)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 17)
        Me.Label9.TabIndex = 142
        Me.Label9.Text = "Data przyjęcia"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(854, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 17)
        Me.Label8.TabIndex = 141
        Me.Label8.Text = "PESEL"
        '
        'TxtPesel
        '
        Me.TxtPesel.Location = New System.Drawing.Point(854, 39)
        Me.TxtPesel.MaxLength = 11
        Me.TxtPesel.Name = "TxtPesel"
        Me.TxtPesel.Size = New System.Drawing.Size(126, 22)
        Me.TxtPesel.TabIndex = 150
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(748, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 17)
        Me.Label7.TabIndex = 140
        Me.Label7.Text = "Numer czł."
        '
        'TxtCzlNumer
        '
        Me.TxtCzlNumer.Location = New System.Drawing.Point(748, 39)
        Me.TxtCzlNumer.MaxLength = 10
        Me.TxtCzlNumer.Name = "TxtCzlNumer"
        Me.TxtCzlNumer.Size = New System.Drawing.Size(95, 22)
        Me.TxtCzlNumer.TabIndex = 149
        '
        'ChkCzlSkreslony
        '
        Me.ChkCzlSkreslony.AutoSize = True
        Me.ChkCzlSkreslony.Location = New System.Drawing.Point(495, 279)
        Me.ChkCzlSkreslony.Name = "ChkCzlSkreslony"
        Me.ChkCzlSkreslony.Size = New System.Drawing.Size(92, 21)
        Me.ChkCzlSkreslony.TabIndex = 153
        Me.ChkCzlSkreslony.Text = "Skreślony"
        Me.ChkCzlSkreslony.UseVisualStyleBackColor = True
        '
        'CboRodzajCzlonka
        '
        Me.CboRodzajCzlonka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajCzlonka.Location = New System.Drawing.Point(495, 39)
        Me.CboRodzajCzlonka.Name = "CboRodzajCzlonka"
        Me.CboRodzajCzlonka.Size = New System.Drawing.Size(240, 24)
        Me.CboRodzajCzlonka.TabIndex = 148
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(495, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 17)
        Me.Label6.TabIndex = 139
        Me.Label6.Text = "Rodzaj"
        '
        'LblEmail
        '
        Me.LblEmail.AutoSize = True
        Me.LblEmail.Location = New System.Drawing.Point(12, 318)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(47, 17)
        Me.LblEmail.TabIndex = 138
        Me.LblEmail.Text = "E-mail"
        '
        'TxtEmail
        '
        Me.TxtEmail.Location = New System.Drawing.Point(12, 338)
        Me.TxtEmail.MaxLength = 50
        Me.TxtEmail.Name = "TxtEmail"
        Me.TxtEmail.Size = New System.Drawing.Size(216, 22)
        Me.TxtEmail.TabIndex = 135
        Me.TxtEmail.Tag = ""
        '
        'LblFax
        '
        Me.LblFax.AutoSize = True
        Me.LblFax.Location = New System.Drawing.Point(246, 260)
        Me.LblFax.Name = "LblFax"
        Me.LblFax.Size = New System.Drawing.Size(30, 17)
        Me.LblFax.TabIndex = 137
        Me.LblFax.Text = "Fax"
        '
        'TxtFax
        '
        Me.TxtFax.Location = New System.Drawing.Point(249, 280)
        Me.TxtFax.MaxLength = 50
        Me.TxtFax.Name = "TxtFax"
        Me.TxtFax.Size = New System.Drawing.Size(210, 22)
        Me.TxtFax.TabIndex = 134
        Me.TxtFax.Tag = ""
        '
        'LblTelefon
        '
        Me.LblTelefon.AutoSize = True
        Me.LblTelefon.Location = New System.Drawing.Point(12, 260)
        Me.LblTelefon.Name = "LblTelefon"
        Me.LblTelefon.Size = New System.Drawing.Size(56, 17)
        Me.LblTelefon.TabIndex = 133
        Me.LblTelefon.Text = "Telefon"
        '
        'TxtTelefon
        '
        Me.TxtTelefon.Location = New System.Drawing.Point(12, 280)
        Me.TxtTelefon.MaxLength = 50
        Me.TxtTelefon.Name = "TxtTelefon"
        Me.TxtTelefon.Size = New System.Drawing.Size(216, 22)
        Me.TxtTelefon.TabIndex = 132
        Me.TxtTelefon.Tag = ""
        '
        'TxtPoczta
        '
        Me.TxtPoczta.Location = New System.Drawing.Point(249, 219)
        Me.TxtPoczta.MaxLength = 100
        Me.TxtPoczta.Name = "TxtPoczta"
        Me.TxtPoczta.Size = New System.Drawing.Size(210, 22)
        Me.TxtPoczta.TabIndex = 127
        '
        'TxtUlica
        '
        Me.TxtUlica.Location = New System.Drawing.Point(12, 219)
        Me.TxtUlica.MaxLength = 100
        Me.TxtUlica.Name = "TxtUlica"
        Me.TxtUlica.Size = New System.Drawing.Size(216, 22)
        Me.TxtUlica.TabIndex = 125
        '
        'TxtMiejscowosc
        '
        Me.TxtMiejscowosc.Location = New System.Drawing.Point(249, 159)
        Me.TxtMiejscowosc.MaxLength = 100
        Me.TxtMiejscowosc.Name = "TxtMiejscowosc"
        Me.TxtMiejscowosc.Size = New System.Drawing.Size(210, 22)
        Me.TxtMiejscowosc.TabIndex = 124
        '
        'TxtNazwaSlownika
        '
        Me.TxtNazwaSlownika.Enabled = False
        Me.TxtNazwaSlownika.Location = New System.Drawing.Point(112, 39)
        Me.TxtNazwaSlownika.Name = "TxtNazwaSlownika"
        Me.TxtNazwaSlownika.Size = New System.Drawing.Size(223, 22)
        Me.TxtNazwaSlownika.TabIndex = 119
        Me.TxtNazwaSlownika.TabStop = False
        '
        'TxtNrWSlowniku
        '
        Me.TxtNrWSlowniku.Enabled = False
        Me.TxtNrWSlowniku.Location = New System.Drawing.Point(12, 39)
        Me.TxtNrWSlowniku.Name = "TxtNrWSlowniku"
        Me.TxtNrWSlowniku.Size = New System.Drawing.Size(81, 22)
        Me.TxtNrWSlowniku.TabIndex = 118
        Me.TxtNrWSlowniku.TabStop = False
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 99)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(447, 22)
        Me.TxtNazwa.TabIndex = 121
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'LblPoczta
        '
        Me.LblPoczta.AutoSize = True
        Me.LblPoczta.Location = New System.Drawing.Point(249, 198)
        Me.LblPoczta.Name = "LblPoczta"
        Me.LblPoczta.Size = New System.Drawing.Size(152, 17)
        Me.LblPoczta.TabIndex = 131
        Me.LblPoczta.Text = "Kod pocztowy i poczta "
        '
        'LblUlica
        '
        Me.LblUlica.AutoSize = True
        Me.LblUlica.Location = New System.Drawing.Point(12, 198)
        Me.LblUlica.Name = "LblUlica"
        Me.LblUlica.Size = New System.Drawing.Size(102, 17)
        Me.LblUlica.TabIndex = 130
        Me.LblUlica.Text = "Ulica i nr domu"
        '
        'LblMiejscowosc
        '
        Me.LblMiejscowosc.AutoSize = True
        Me.LblMiejscowosc.Location = New System.Drawing.Point(249, 138)
        Me.LblMiejscowosc.Name = "LblMiejscowosc"
        Me.LblMiejscowosc.Size = New System.Drawing.Size(86, 17)
        Me.LblMiejscowosc.TabIndex = 129
        Me.LblMiejscowosc.Text = "Miejscowość"
        '
        'CboKraj
        '
        Me.CboKraj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKraj.Location = New System.Drawing.Point(12, 159)
        Me.CboKraj.Name = "CboKraj"
        Me.CboKraj.Size = New System.Drawing.Size(216, 24)
        Me.CboKraj.TabIndex = 122
        '
        'LblKraj
        '
        Me.LblKraj.AutoSize = True
        Me.LblKraj.Location = New System.Drawing.Point(12, 138)
        Me.LblKraj.Name = "LblKraj"
        Me.LblKraj.Size = New System.Drawing.Size(33, 17)
        Me.LblKraj.TabIndex = 128
        Me.LblKraj.Text = "Kraj"
        '
        'LblNazwaSlownika
        '
        Me.LblNazwaSlownika.Location = New System.Drawing.Point(112, 21)
        Me.LblNazwaSlownika.Name = "LblNazwaSlownika"
        Me.LblNazwaSlownika.Size = New System.Drawing.Size(183, 14)
        Me.LblNazwaSlownika.TabIndex = 126
        Me.LblNazwaSlownika.Text = "Słownik"
        '
        'LblNrWSlowniku
        '
        Me.LblNrWSlowniku.Location = New System.Drawing.Point(12, 21)
        Me.LblNrWSlowniku.Name = "LblNrWSlowniku"
        Me.LblNrWSlowniku.Size = New System.Drawing.Size(120, 14)
        Me.LblNrWSlowniku.TabIndex = 123
        Me.LblNrWSlowniku.Text = "Numer"
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(12, 78)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(157, 17)
        Me.LblNazwa.TabIndex = 120
        Me.LblNazwa.Text = "Nazwisko i imię (nazwa)"
        '
        'GBoxSep
        '
        Me.GBoxSep.Location = New System.Drawing.Point(476, 18)
        Me.GBoxSep.Name = "GBoxSep"
        Me.GBoxSep.Size = New System.Drawing.Size(4, 362)
        Me.GBoxSep.TabIndex = 117
        Me.GBoxSep.TabStop = False
        '
        'ChkCzlonek
        '
        Me.ChkCzlonek.AutoSize = True
        Me.ChkCzlonek.Enabled = False
        Me.ChkCzlonek.Location = New System.Drawing.Point(367, 40)
        Me.ChkCzlonek.Name = "ChkCzlonek"
        Me.ChkCzlonek.Size = New System.Drawing.Size(80, 21)
        Me.ChkCzlonek.TabIndex = 157
        Me.ChkCzlonek.Text = "Członek"
        Me.ChkCzlonek.UseVisualStyleBackColor = True
        '
        'frmCzlonek
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(995, 641)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCzlonek"
        Me.Text = "Osoba"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.GBoxListV.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxOgolne.ResumeLayout(False)
        Me.GBoxOgolne.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxOgolne As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxSep As System.Windows.Forms.GroupBox
    Friend WithEvents ListVLokale As System.Windows.Forms.ListView
    Friend WithEvents CHRola As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHRodzajLokalu As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHAdres As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPowierzchnia As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHIloscOsob As System.Windows.Forms.ColumnHeader
    Friend WithEvents GBoxListV As System.Windows.Forms.GroupBox
    Friend WithEvents CHUdzial As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHUdzialWLokalu As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNumerKw As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtPoczta As System.Windows.Forms.TextBox
    Friend WithEvents TxtUlica As System.Windows.Forms.TextBox
    Friend WithEvents TxtMiejscowosc As System.Windows.Forms.TextBox
    Friend WithEvents TxtNazwaSlownika As System.Windows.Forms.TextBox
    Friend WithEvents TxtNrWSlowniku As System.Windows.Forms.TextBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblPoczta As System.Windows.Forms.Label
    Friend WithEvents LblUlica As System.Windows.Forms.Label
    Friend WithEvents LblMiejscowosc As System.Windows.Forms.Label
    Friend WithEvents CboKraj As System.Windows.Forms.ComboBox
    Friend WithEvents LblKraj As System.Windows.Forms.Label
    Friend WithEvents LblNazwaSlownika As System.Windows.Forms.Label
    Friend WithEvents LblNrWSlowniku As System.Windows.Forms.Label
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
    Friend WithEvents LblFax As System.Windows.Forms.Label
    Friend WithEvents TxtFax As System.Windows.Forms.TextBox
    Friend WithEvents LblTelefon As System.Windows.Forms.Label
    Friend WithEvents TxtTelefon As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtCzlInfDod As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtCzlPodstawaSkreslenia As System.Windows.Forms.TextBox
    Friend WithEvents DtCzlDataSkreslenia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtCzlPodstawaPrzyjecia As System.Windows.Forms.TextBox
    Friend WithEvents DtCzlDataPrzyjecia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtPesel As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtCzlNumer As System.Windows.Forms.TextBox
    Friend WithEvents ChkCzlSkreslony As System.Windows.Forms.CheckBox
    Friend WithEvents CboRodzajCzlonka As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ChkCzlonek As System.Windows.Forms.CheckBox
End Class
