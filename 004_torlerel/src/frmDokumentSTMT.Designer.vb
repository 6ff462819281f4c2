<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDokumentSTMT
    Inherits torlerel.frmBaseDbItem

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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtWrPoczPodWrAkt = New System.Windows.Forms.TextBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.CboPodgrupaST = New System.Windows.Forms.ComboBox()
        Me.DtDataRozpAmort = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CboCzestotliwosc = New System.Windows.Forms.ComboBox()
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox()
        Me.DtDataZdarzenia = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtDataDokumentu = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.ChkWrPod_Art_15_Ust_5_CIT = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(587, 552)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkWrPod_Art_15_Ust_5_CIT)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtWrPoczPodWrAkt)
        Me.GroupBox1.Controls.Add(Me.TxtNazwa)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.LblNazwa)
        Me.GroupBox1.Controls.Add(Me.CboPodgrupaST)
        Me.GroupBox1.Controls.Add(Me.DtDataRozpAmort)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.CboCzestotliwosc)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.CboMetodaAmortyzacji)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtNrFabryczny)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.CboMiejsceUzytkowania)
        Me.GroupBox1.Controls.Add(Me.TxtDostawca)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.CboRodzajST)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TxtSymbolKST)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.TxtNrInwentarzowy)
        Me.GroupBox1.Controls.Add(Me.DtDataPrzDoUzytk)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.DtDataNabycia)
        Me.GroupBox1.Controls.Add(Me.CboSposobNabycia)
        Me.GroupBox1.Controls.Add(Me.TxtNrDokNabycia)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtNrDokumentu)
        Me.GroupBox1.Controls.Add(Me.DtDataZdarzenia)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.DtDataDokumentu)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CboOkres)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(587, 552)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Enabled = False
        Me.Label5.Location = New System.Drawing.Point(10, 424)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(185, 15)
        Me.Label5.TabIndex = 147
        Me.Label5.Text = "Kwota zwiększ. (+) / Zmniejsz. (-)"
        '
        'TxtWrPoczPodWrAkt
        '
        Me.TxtWrPoczPodWrAkt.Enabled = False
        Me.TxtWrPoczPodWrAkt.Location = New System.Drawing.Point(13, 444)
        Me.TxtWrPoczPodWrAkt.MaxLength = 20
        Me.TxtWrPoczPodWrAkt.Name = "TxtWrPoczPodWrAkt"
        Me.TxtWrPoczPodWrAkt.Size = New System.Drawing.Size(183, 20)
        Me.TxtWrPoczPodWrAkt.TabIndex = 146
        Me.TxtWrPoczPodWrAkt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Enabled = False
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 103)
        Me.TxtNazwa.MaxLength = 50
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(561, 20)
        Me.TxtNazwa.TabIndex = 108
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Enabled = False
        Me.Label16.Location = New System.Drawing.Point(199, 308)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 15)
        Me.Label16.TabIndex = 141
        Me.Label16.Text = "Grupa"
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Enabled = False
        Me.LblNazwa.Location = New System.Drawing.Point(9, 83)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(135, 15)
        Me.LblNazwa.TabIndex = 142
        Me.LblNazwa.Text = "Nazwa środka trwałego"
        '
        'CboPodgrupaST
        '
        Me.CboPodgrupaST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPodgrupaST.Enabled = False
        Me.CboPodgrupaST.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboPodgrupaST.Location = New System.Drawing.Point(202, 327)
        Me.CboPodgrupaST.Name = "CboPodgrupaST"
        Me.CboPodgrupaST.Size = New System.Drawing.Size(183, 24)
        Me.CboPodgrupaST.TabIndex = 118
        '
        'DtDataRozpAmort
        '
        Me.DtDataRozpAmort.CustomFormat = "MMMM yyyy"
        Me.DtDataRozpAmort.Enabled = False
        Me.DtDataRozpAmort.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataRozpAmort.Location = New System.Drawing.Point(391, 386)
        Me.DtDataRozpAmort.Name = "DtDataRozpAmort"
        Me.DtDataRozpAmort.Size = New System.Drawing.Size(183, 20)
        Me.DtDataRozpAmort.TabIndex = 122
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Enabled = False
        Me.Label15.Location = New System.Drawing.Point(388, 366)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(184, 15)
        Me.Label15.TabIndex = 140
        Me.Label15.Text = "Miesiąc rozpoczęcia amortyzacji"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Enabled = False
        Me.Label14.Location = New System.Drawing.Point(199, 366)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 15)
        Me.Label14.TabIndex = 139
        Me.Label14.Text = "Częstotliwość"
        '
        'CboCzestotliwosc
        '
        Me.CboCzestotliwosc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCzestotliwosc.Enabled = False
        Me.CboCzestotliwosc.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboCzestotliwosc.Location = New System.Drawing.Point(202, 384)
        Me.CboCzestotliwosc.Name = "CboCzestotliwosc"
        Me.CboCzestotliwosc.Size = New System.Drawing.Size(183, 24)
        Me.CboCzestotliwosc.TabIndex = 121
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Enabled = False
        Me.Label11.Location = New System.Drawing.Point(10, 366)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(114, 15)
        Me.Label11.TabIndex = 136
        Me.Label11.Text = "Metoda amortyzacji"
        '
        'CboMetodaAmortyzacji
        '
        Me.CboMetodaAmortyzacji.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMetodaAmortyzacji.Enabled = False
        Me.CboMetodaAmortyzacji.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboMetodaAmortyzacji.Location = New System.Drawing.Point(13, 384)
        Me.CboMetodaAmortyzacji.Name = "CboMetodaAmortyzacji"
        Me.CboMetodaAmortyzacji.Size = New System.Drawing.Size(183, 24)
        Me.CboMetodaAmortyzacji.TabIndex = 120
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Enabled = False
        Me.Label10.Location = New System.Drawing.Point(388, 252)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 15)
        Me.Label10.TabIndex = 135
        Me.Label10.Text = "Nr fabryczny"
        '
        'TxtNrFabryczny
        '
        Me.TxtNrFabryczny.Enabled = False
        Me.TxtNrFabryczny.Location = New System.Drawing.Point(391, 272)
        Me.TxtNrFabryczny.MaxLength = 50
        Me.TxtNrFabryczny.Name = "TxtNrFabryczny"
        Me.TxtNrFabryczny.Size = New System.Drawing.Size(183, 20)
        Me.TxtNrFabryczny.TabIndex = 116
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Enabled = False
        Me.Label9.Location = New System.Drawing.Point(388, 308)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 15)
        Me.Label9.TabIndex = 134
        Me.Label9.Text = "Miejsce użytkowania"
        '
        'CboMiejsceUzytkowania
        '
        Me.CboMiejsceUzytkowania.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMiejsceUzytkowania.Enabled = False
        Me.CboMiejsceUzytkowania.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboMiejsceUzytkowania.Location = New System.Drawing.Point(391, 327)
        Me.CboMiejsceUzytkowania.Name = "CboMiejsceUzytkowania"
        Me.CboMiejsceUzytkowania.Size = New System.Drawing.Size(183, 24)
        Me.CboMiejsceUzytkowania.TabIndex = 119
        '
        'TxtDostawca
        '
        Me.TxtDostawca.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDostawca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtDostawca.Enabled = False
        Me.TxtDostawca.Location = New System.Drawing.Point(13, 212)
        Me.TxtDostawca.Name = "TxtDostawca"
        Me.TxtDostawca.Size = New System.Drawing.Size(561, 23)
        Me.TxtDostawca.TabIndex = 113
        Me.TxtDostawca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Enabled = False
        Me.Label8.Location = New System.Drawing.Point(9, 192)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 15)
        Me.Label8.TabIndex = 133
        Me.Label8.Text = "Dostawca / wytwórca"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Enabled = False
        Me.Label7.Location = New System.Drawing.Point(10, 308)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 15)
        Me.Label7.TabIndex = 132
        Me.Label7.Text = "Rodzaj"
        '
        'CboRodzajST
        '
        Me.CboRodzajST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajST.Enabled = False
        Me.CboRodzajST.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboRodzajST.Location = New System.Drawing.Point(13, 327)
        Me.CboRodzajST.Name = "CboRodzajST"
        Me.CboRodzajST.Size = New System.Drawing.Size(183, 24)
        Me.CboRodzajST.TabIndex = 117
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Enabled = False
        Me.Label6.Location = New System.Drawing.Point(199, 252)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 15)
        Me.Label6.TabIndex = 131
        Me.Label6.Text = "Symbol KST"
        '
        'TxtSymbolKST
        '
        Me.TxtSymbolKST.Enabled = False
        Me.TxtSymbolKST.Location = New System.Drawing.Point(202, 272)
        Me.TxtSymbolKST.MaxLength = 50
        Me.TxtSymbolKST.Name = "TxtSymbolKST"
        Me.TxtSymbolKST.Size = New System.Drawing.Size(183, 20)
        Me.TxtSymbolKST.TabIndex = 115
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Enabled = False
        Me.Label20.Location = New System.Drawing.Point(10, 252)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(97, 15)
        Me.Label20.TabIndex = 130
        Me.Label20.Text = "Nr inwentarzowy"
        '
        'TxtNrInwentarzowy
        '
        Me.TxtNrInwentarzowy.Enabled = False
        Me.TxtNrInwentarzowy.Location = New System.Drawing.Point(13, 272)
        Me.TxtNrInwentarzowy.MaxLength = 50
        Me.TxtNrInwentarzowy.Name = "TxtNrInwentarzowy"
        Me.TxtNrInwentarzowy.Size = New System.Drawing.Size(183, 20)
        Me.TxtNrInwentarzowy.TabIndex = 114
        '
        'DtDataPrzDoUzytk
        '
        Me.DtDataPrzDoUzytk.Enabled = False
        Me.DtDataPrzDoUzytk.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataPrzDoUzytk.Location = New System.Drawing.Point(470, 160)
        Me.DtDataPrzDoUzytk.Name = "DtDataPrzDoUzytk"
        Me.DtDataPrzDoUzytk.Size = New System.Drawing.Size(104, 20)
        Me.DtDataPrzDoUzytk.TabIndex = 112
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Enabled = False
        Me.Label21.Location = New System.Drawing.Point(467, 140)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(106, 15)
        Me.Label21.TabIndex = 129
        Me.Label21.Text = "Data prz. do użytk."
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Enabled = False
        Me.Label22.Location = New System.Drawing.Point(271, 140)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(130, 15)
        Me.Label22.TabIndex = 128
        Me.Label22.Text = "Nr dokumentu nabycia"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Enabled = False
        Me.Label23.Location = New System.Drawing.Point(118, 140)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(94, 15)
        Me.Label23.TabIndex = 127
        Me.Label23.Text = "Sposób nabycia"
        '
        'DtDataNabycia
        '
        Me.DtDataNabycia.Enabled = False
        Me.DtDataNabycia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataNabycia.Location = New System.Drawing.Point(13, 160)
        Me.DtDataNabycia.Name = "DtDataNabycia"
        Me.DtDataNabycia.Size = New System.Drawing.Size(102, 20)
        Me.DtDataNabycia.TabIndex = 109
        '
        'CboSposobNabycia
        '
        Me.CboSposobNabycia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposobNabycia.Enabled = False
        Me.CboSposobNabycia.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboSposobNabycia.Location = New System.Drawing.Point(121, 158)
        Me.CboSposobNabycia.Name = "CboSposobNabycia"
        Me.CboSposobNabycia.Size = New System.Drawing.Size(147, 24)
        Me.CboSposobNabycia.TabIndex = 110
        '
        'TxtNrDokNabycia
        '
        Me.TxtNrDokNabycia.Enabled = False
        Me.TxtNrDokNabycia.Location = New System.Drawing.Point(274, 160)
        Me.TxtNrDokNabycia.MaxLength = 50
        Me.TxtNrDokNabycia.Name = "TxtNrDokNabycia"
        Me.TxtNrDokNabycia.Size = New System.Drawing.Size(186, 20)
        Me.TxtNrDokNabycia.TabIndex = 111
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Enabled = False
        Me.Label24.Location = New System.Drawing.Point(10, 140)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(78, 15)
        Me.Label24.TabIndex = 126
        Me.Label24.Text = "Data nabycia"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(305, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 15)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Nr dokumentu"
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(308, 40)
        Me.TxtNrDokumentu.MaxLength = 50
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(265, 20)
        Me.TxtNrDokumentu.TabIndex = 20
        '
        'DtDataZdarzenia
        '
        Me.DtDataZdarzenia.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataZdarzenia.Location = New System.Drawing.Point(200, 40)
        Me.DtDataZdarzenia.Name = "DtDataZdarzenia"
        Me.DtDataZdarzenia.Size = New System.Drawing.Size(102, 20)
        Me.DtDataZdarzenia.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(197, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 15)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Data zdarzenia"
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDokumentu.Location = New System.Drawing.Point(92, 40)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(102, 20)
        Me.DtDataDokumentu.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(89, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 15)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Data dokumentu"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 15)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Okres"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboOkres.Location = New System.Drawing.Point(12, 38)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(74, 24)
        Me.CboOkres.TabIndex = 17
        '
        'ChkWrPod_Art_15_Ust_5_CIT
        '
        Me.ChkWrPod_Art_15_Ust_5_CIT.AutoSize = True
        Me.ChkWrPod_Art_15_Ust_5_CIT.Location = New System.Drawing.Point(202, 445)
        Me.ChkWrPod_Art_15_Ust_5_CIT.Name = "ChkWrPod_Art_15_Ust_5_CIT"
        Me.ChkWrPod_Art_15_Ust_5_CIT.Size = New System.Drawing.Size(118, 19)
        Me.ChkWrPod_Art_15_Ust_5_CIT.TabIndex = 148
        Me.ChkWrPod_Art_15_Ust_5_CIT.Text = "Art. 15 Ust. 5 CIT"
        Me.ChkWrPod_Art_15_Ust_5_CIT.UseVisualStyleBackColor = True
        '
        'FrmDokumentSTMT
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(587, 589)
        Me.Name = "FrmDokumentSTMT"
        Me.Text = "Dokument MT"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtNrDokumentu As System.Windows.Forms.TextBox
    Friend WithEvents DtDataZdarzenia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents CboPodgrupaST As System.Windows.Forms.ComboBox
    Friend WithEvents DtDataRozpAmort As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CboCzestotliwosc As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CboMetodaAmortyzacji As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtNrFabryczny As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CboMiejsceUzytkowania As System.Windows.Forms.ComboBox
    Friend WithEvents TxtDostawca As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CboRodzajST As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtSymbolKST As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtNrInwentarzowy As System.Windows.Forms.TextBox
    Friend WithEvents DtDataPrzDoUzytk As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents DtDataNabycia As System.Windows.Forms.DateTimePicker
    Friend WithEvents CboSposobNabycia As System.Windows.Forms.ComboBox
    Friend WithEvents TxtNrDokNabycia As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtWrPoczPodWrAkt As TextBox
    Friend WithEvents ChkWrPod_Art_15_Ust_5_CIT As CheckBox
End Class
