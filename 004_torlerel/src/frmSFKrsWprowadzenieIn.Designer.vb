<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSFKrsWprowadzenieIn
    Inherits frmBaseItem

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularza systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows.   
    'Nie należy tego modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSFKrsWprowadzenieIn))
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabPodmiot = New System.Windows.Forms.TabPage()
        Me.GBoxP5 = New System.Windows.Forms.GroupBox()
        Me.Rb5BNo = New System.Windows.Forms.RadioButton()
        Me.Rb5BYes = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtP5C = New System.Windows.Forms.TextBox()
        Me.ChkP5A = New System.Windows.Forms.CheckBox()
        Me.GBoxP4Bool = New System.Windows.Forms.GroupBox()
        Me.ChkP4In = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtPoczta = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtKodPocztowy = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtMiejscowosc = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtNrLokalu = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtNrDomu = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtUlica = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtGmina = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtPowiat = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtWojewodztwo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtKodKraju = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GBoxPodmiot = New System.Windows.Forms.GroupBox()
        Me.TxtPkd = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtKrs = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNazwaFirmy = New System.Windows.Forms.TextBox()
        Me.TabPolitykaRach01 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtP7B = New System.Windows.Forms.TextBox()
        Me.GBoxP4Tekst = New System.Windows.Forms.GroupBox()
        Me.TxtP7A = New System.Windows.Forms.TextBox()
        Me.TabPolitykaRach02 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtP7D = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtP7C = New System.Windows.Forms.TextBox()
        Me.TabInne = New System.Windows.Forms.TabPage()
        Me.GBoxP9 = New System.Windows.Forms.GroupBox()
        Me.TxtP9 = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ListVPozycje = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuStrPozycje = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuPozycjeNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuPozycjeOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuPozycjeDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabPodmiot.SuspendLayout()
        Me.GBoxP5.SuspendLayout()
        Me.GBoxP4Bool.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GBoxPodmiot.SuspendLayout()
        Me.TabPolitykaRach01.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GBoxP4Tekst.SuspendLayout()
        Me.TabPolitykaRach02.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabInne.SuspendLayout()
        Me.GBoxP9.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.CtxMnuStrPozycje.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(927, 636)
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabPodmiot)
        Me.Tab.Controls.Add(Me.TabPolitykaRach01)
        Me.Tab.Controls.Add(Me.TabPolitykaRach02)
        Me.Tab.Controls.Add(Me.TabInne)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(927, 636)
        Me.Tab.TabIndex = 2
        '
        'TabPodmiot
        '
        Me.TabPodmiot.Controls.Add(Me.GBoxP5)
        Me.TabPodmiot.Controls.Add(Me.GBoxP4Bool)
        Me.TabPodmiot.Controls.Add(Me.GroupBox2)
        Me.TabPodmiot.Controls.Add(Me.GBoxPodmiot)
        Me.TabPodmiot.Location = New System.Drawing.Point(4, 25)
        Me.TabPodmiot.Name = "TabPodmiot"
        Me.TabPodmiot.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPodmiot.Size = New System.Drawing.Size(919, 607)
        Me.TabPodmiot.TabIndex = 0
        Me.TabPodmiot.Text = "Podmiot"
        Me.TabPodmiot.UseVisualStyleBackColor = True
        '
        'GBoxP5
        '
        Me.GBoxP5.Controls.Add(Me.Rb5BNo)
        Me.GBoxP5.Controls.Add(Me.Rb5BYes)
        Me.GBoxP5.Controls.Add(Me.Label4)
        Me.GBoxP5.Controls.Add(Me.TxtP5C)
        Me.GBoxP5.Controls.Add(Me.ChkP5A)
        Me.GBoxP5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxP5.Location = New System.Drawing.Point(3, 390)
        Me.GBoxP5.Name = "GBoxP5"
        Me.GBoxP5.Size = New System.Drawing.Size(913, 214)
        Me.GBoxP5.TabIndex = 4
        Me.GBoxP5.TabStop = False
        '
        'Rb5BNo
        '
        Me.Rb5BNo.AutoSize = True
        Me.Rb5BNo.Location = New System.Drawing.Point(790, 49)
        Me.Rb5BNo.Name = "Rb5BNo"
        Me.Rb5BNo.Size = New System.Drawing.Size(50, 21)
        Me.Rb5BNo.TabIndex = 2
        Me.Rb5BNo.TabStop = True
        Me.Rb5BNo.Text = "Nie"
        Me.Rb5BNo.UseVisualStyleBackColor = True
        '
        'Rb5BYes
        '
        Me.Rb5BYes.AutoSize = True
        Me.Rb5BYes.Location = New System.Drawing.Point(716, 49)
        Me.Rb5BYes.Name = "Rb5BYes"
        Me.Rb5BYes.Size = New System.Drawing.Size(53, 21)
        Me.Rb5BYes.TabIndex = 1
        Me.Rb5BYes.TabStop = True
        Me.Rb5BYes.Text = "Tak"
        Me.Rb5BYes.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(664, 17)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Wskazanie, czy nie istnieją okoliczności wskazujące na zagrożenie kontynuowania pr" & _
    "zez nią działalności"
        '
        'TxtP5C
        '
        Me.TxtP5C.AcceptsReturn = True
        Me.TxtP5C.Location = New System.Drawing.Point(6, 75)
        Me.TxtP5C.MaxLength = 3500
        Me.TxtP5C.Multiline = True
        Me.TxtP5C.Name = "TxtP5C"
        Me.TxtP5C.Size = New System.Drawing.Size(896, 133)
        Me.TxtP5C.TabIndex = 3
        '
        'ChkP5A
        '
        Me.ChkP5A.AutoSize = True
        Me.ChkP5A.Location = New System.Drawing.Point(6, 21)
        Me.ChkP5A.Name = "ChkP5A"
        Me.ChkP5A.Size = New System.Drawing.Size(825, 21)
        Me.ChkP5A.TabIndex = 0
        Me.ChkP5A.Text = "Sprawozdanie finansowe zostało sporządzone przy założeniu kontynuowania działalnoś" & _
    "ci w dającej się przewidzieć przyszłości"
        Me.ChkP5A.UseVisualStyleBackColor = True
        '
        'GBoxP4Bool
        '
        Me.GBoxP4Bool.Controls.Add(Me.ChkP4In)
        Me.GBoxP4Bool.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxP4Bool.Location = New System.Drawing.Point(3, 305)
        Me.GBoxP4Bool.Name = "GBoxP4Bool"
        Me.GBoxP4Bool.Size = New System.Drawing.Size(913, 85)
        Me.GBoxP4Bool.TabIndex = 3
        Me.GBoxP4Bool.TabStop = False
        '
        'ChkP4In
        '
        Me.ChkP4In.Location = New System.Drawing.Point(6, 21)
        Me.ChkP4In.Name = "ChkP4In"
        Me.ChkP4In.Size = New System.Drawing.Size(870, 53)
        Me.ChkP4In.TabIndex = 0
        Me.ChkP4In.Text = "Sprawozdanie finansowe zawiera dane łączne, jeżeli w skład jednostki wchodzą wewnę" & _
    "trzne jednostki organizacyjne sporządzające samodzielne sprawozdania finansowe"
        Me.ChkP4In.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtPoczta)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.TxtKodPocztowy)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TxtMiejscowosc)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.TxtNrLokalu)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.TxtNrDomu)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TxtUlica)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TxtGmina)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TxtPowiat)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TxtWojewodztwo)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.TxtKodKraju)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(3, 153)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(913, 152)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Adres"
        '
        'TxtPoczta
        '
        Me.TxtPoczta.Enabled = False
        Me.TxtPoczta.Location = New System.Drawing.Point(681, 109)
        Me.TxtPoczta.MaxLength = 250
        Me.TxtPoczta.Name = "TxtPoczta"
        Me.TxtPoczta.Size = New System.Drawing.Size(218, 22)
        Me.TxtPoczta.TabIndex = 24
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(678, 87)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 17)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Poczta"
        '
        'TxtKodPocztowy
        '
        Me.TxtKodPocztowy.Enabled = False
        Me.TxtKodPocztowy.Location = New System.Drawing.Point(583, 109)
        Me.TxtKodPocztowy.MaxLength = 250
        Me.TxtKodPocztowy.Name = "TxtKodPocztowy"
        Me.TxtKodPocztowy.Size = New System.Drawing.Size(92, 22)
        Me.TxtKodPocztowy.TabIndex = 22
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(580, 87)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 17)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Kod pocztowy"
        '
        'TxtMiejscowosc
        '
        Me.TxtMiejscowosc.Enabled = False
        Me.TxtMiejscowosc.Location = New System.Drawing.Point(681, 47)
        Me.TxtMiejscowosc.MaxLength = 250
        Me.TxtMiejscowosc.Name = "TxtMiejscowosc"
        Me.TxtMiejscowosc.Size = New System.Drawing.Size(218, 22)
        Me.TxtMiejscowosc.TabIndex = 20
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(678, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 17)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Miejscowość"
        '
        'TxtNrLokalu
        '
        Me.TxtNrLokalu.Enabled = False
        Me.TxtNrLokalu.Location = New System.Drawing.Point(347, 109)
        Me.TxtNrLokalu.MaxLength = 250
        Me.TxtNrLokalu.Name = "TxtNrLokalu"
        Me.TxtNrLokalu.Size = New System.Drawing.Size(104, 22)
        Me.TxtNrLokalu.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(344, 87)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 17)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Nr lokalu"
        '
        'TxtNrDomu
        '
        Me.TxtNrDomu.Enabled = False
        Me.TxtNrDomu.Location = New System.Drawing.Point(233, 109)
        Me.TxtNrDomu.MaxLength = 250
        Me.TxtNrDomu.Name = "TxtNrDomu"
        Me.TxtNrDomu.Size = New System.Drawing.Size(104, 22)
        Me.TxtNrDomu.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(230, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 17)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Nr domu"
        '
        'TxtUlica
        '
        Me.TxtUlica.Enabled = False
        Me.TxtUlica.Location = New System.Drawing.Point(9, 109)
        Me.TxtUlica.MaxLength = 250
        Me.TxtUlica.Name = "TxtUlica"
        Me.TxtUlica.Size = New System.Drawing.Size(218, 22)
        Me.TxtUlica.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 87)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 17)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Ulica"
        '
        'TxtGmina
        '
        Me.TxtGmina.Enabled = False
        Me.TxtGmina.Location = New System.Drawing.Point(457, 47)
        Me.TxtGmina.MaxLength = 250
        Me.TxtGmina.Name = "TxtGmina"
        Me.TxtGmina.Size = New System.Drawing.Size(218, 22)
        Me.TxtGmina.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(454, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 17)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Gmina"
        '
        'TxtPowiat
        '
        Me.TxtPowiat.Enabled = False
        Me.TxtPowiat.Location = New System.Drawing.Point(233, 47)
        Me.TxtPowiat.MaxLength = 250
        Me.TxtPowiat.Name = "TxtPowiat"
        Me.TxtPowiat.Size = New System.Drawing.Size(218, 22)
        Me.TxtPowiat.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(230, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 17)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Powiat"
        '
        'TxtWojewodztwo
        '
        Me.TxtWojewodztwo.Enabled = False
        Me.TxtWojewodztwo.Location = New System.Drawing.Point(80, 47)
        Me.TxtWojewodztwo.MaxLength = 250
        Me.TxtWojewodztwo.Name = "TxtWojewodztwo"
        Me.TxtWojewodztwo.Size = New System.Drawing.Size(147, 22)
        Me.TxtWojewodztwo.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(77, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 17)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Województwo"
        '
        'TxtKodKraju
        '
        Me.TxtKodKraju.Enabled = False
        Me.TxtKodKraju.Location = New System.Drawing.Point(9, 47)
        Me.TxtKodKraju.MaxLength = 250
        Me.TxtKodKraju.Name = "TxtKodKraju"
        Me.TxtKodKraju.Size = New System.Drawing.Size(65, 22)
        Me.TxtKodKraju.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 17)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Kod kraju"
        '
        'GBoxPodmiot
        '
        Me.GBoxPodmiot.Controls.Add(Me.TxtPkd)
        Me.GBoxPodmiot.Controls.Add(Me.Label3)
        Me.GBoxPodmiot.Controls.Add(Me.TxtKrs)
        Me.GBoxPodmiot.Controls.Add(Me.Label2)
        Me.GBoxPodmiot.Controls.Add(Me.Label1)
        Me.GBoxPodmiot.Controls.Add(Me.TxtNazwaFirmy)
        Me.GBoxPodmiot.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxPodmiot.Location = New System.Drawing.Point(3, 3)
        Me.GBoxPodmiot.Name = "GBoxPodmiot"
        Me.GBoxPodmiot.Size = New System.Drawing.Size(913, 150)
        Me.GBoxPodmiot.TabIndex = 0
        Me.GBoxPodmiot.TabStop = False
        '
        'TxtPkd
        '
        Me.TxtPkd.Enabled = False
        Me.TxtPkd.Location = New System.Drawing.Point(233, 100)
        Me.TxtPkd.MaxLength = 250
        Me.TxtPkd.Name = "TxtPkd"
        Me.TxtPkd.Size = New System.Drawing.Size(666, 22)
        Me.TxtPkd.TabIndex = 24
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(230, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 17)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "PKD"
        '
        'TxtKrs
        '
        Me.TxtKrs.Enabled = False
        Me.TxtKrs.Location = New System.Drawing.Point(6, 100)
        Me.TxtKrs.MaxLength = 250
        Me.TxtKrs.Name = "TxtKrs"
        Me.TxtKrs.Size = New System.Drawing.Size(218, 22)
        Me.TxtKrs.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 17)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Numer KRS"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Nazwa podmiotu"
        '
        'TxtNazwaFirmy
        '
        Me.TxtNazwaFirmy.Enabled = False
        Me.TxtNazwaFirmy.Location = New System.Drawing.Point(6, 38)
        Me.TxtNazwaFirmy.MaxLength = 250
        Me.TxtNazwaFirmy.Name = "TxtNazwaFirmy"
        Me.TxtNazwaFirmy.Size = New System.Drawing.Size(893, 22)
        Me.TxtNazwaFirmy.TabIndex = 0
        '
        'TabPolitykaRach01
        '
        Me.TabPolitykaRach01.Controls.Add(Me.GroupBox1)
        Me.TabPolitykaRach01.Controls.Add(Me.GBoxP4Tekst)
        Me.TabPolitykaRach01.Location = New System.Drawing.Point(4, 25)
        Me.TabPolitykaRach01.Name = "TabPolitykaRach01"
        Me.TabPolitykaRach01.Size = New System.Drawing.Size(919, 607)
        Me.TabPolitykaRach01.TabIndex = 2
        Me.TabPolitykaRach01.Text = "Polityka rach."
        Me.TabPolitykaRach01.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtP7B)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 289)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(919, 318)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ustalenia wyniku finansowego"
        '
        'TxtP7B
        '
        Me.TxtP7B.AcceptsReturn = True
        Me.TxtP7B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtP7B.Location = New System.Drawing.Point(3, 18)
        Me.TxtP7B.MaxLength = 3500
        Me.TxtP7B.Multiline = True
        Me.TxtP7B.Name = "TxtP7B"
        Me.TxtP7B.Size = New System.Drawing.Size(913, 297)
        Me.TxtP7B.TabIndex = 0
        '
        'GBoxP4Tekst
        '
        Me.GBoxP4Tekst.Controls.Add(Me.Label15)
        Me.GBoxP4Tekst.Controls.Add(Me.TxtP7A)
        Me.GBoxP4Tekst.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxP4Tekst.Location = New System.Drawing.Point(0, 0)
        Me.GBoxP4Tekst.Name = "GBoxP4Tekst"
        Me.GBoxP4Tekst.Size = New System.Drawing.Size(919, 289)
        Me.GBoxP4Tekst.TabIndex = 1
        Me.GBoxP4Tekst.TabStop = False
        Me.GBoxP4Tekst.Text = "Omówienie przyjętych zasad (polityki) rachunkowości, w zakresie w jakim ustawa po" & _
    "zostawia jednostce prawo wyboru, w tym:"
        '
        'TxtP7A
        '
        Me.TxtP7A.AcceptsReturn = True
        Me.TxtP7A.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TxtP7A.Location = New System.Drawing.Point(3, 56)
        Me.TxtP7A.MaxLength = 3500
        Me.TxtP7A.Multiline = True
        Me.TxtP7A.Name = "TxtP7A"
        Me.TxtP7A.Size = New System.Drawing.Size(913, 230)
        Me.TxtP7A.TabIndex = 0
        '
        'TabPolitykaRach02
        '
        Me.TabPolitykaRach02.Controls.Add(Me.GroupBox4)
        Me.TabPolitykaRach02.Controls.Add(Me.GroupBox3)
        Me.TabPolitykaRach02.Location = New System.Drawing.Point(4, 25)
        Me.TabPolitykaRach02.Name = "TabPolitykaRach02"
        Me.TabPolitykaRach02.Size = New System.Drawing.Size(919, 607)
        Me.TabPolitykaRach02.TabIndex = 3
        Me.TabPolitykaRach02.Text = "Polityka rach. c.d."
        Me.TabPolitykaRach02.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TxtP7D)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(0, 300)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(919, 307)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "pozostałe"
        '
        'TxtP7D
        '
        Me.TxtP7D.AcceptsReturn = True
        Me.TxtP7D.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtP7D.Location = New System.Drawing.Point(3, 18)
        Me.TxtP7D.MaxLength = 3500
        Me.TxtP7D.Multiline = True
        Me.TxtP7D.Name = "TxtP7D"
        Me.TxtP7D.Size = New System.Drawing.Size(913, 286)
        Me.TxtP7D.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TxtP7C)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(919, 300)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ustalenia sposobu sporządzenia sprawozdania finansowego"
        '
        'TxtP7C
        '
        Me.TxtP7C.AcceptsReturn = True
        Me.TxtP7C.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtP7C.Location = New System.Drawing.Point(3, 18)
        Me.TxtP7C.MaxLength = 3500
        Me.TxtP7C.Multiline = True
        Me.TxtP7C.Name = "TxtP7C"
        Me.TxtP7C.Size = New System.Drawing.Size(913, 279)
        Me.TxtP7C.TabIndex = 0
        '
        'TabInne
        '
        Me.TabInne.Controls.Add(Me.GBoxP9)
        Me.TabInne.Controls.Add(Me.GroupBox5)
        Me.TabInne.Location = New System.Drawing.Point(4, 25)
        Me.TabInne.Name = "TabInne"
        Me.TabInne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabInne.Size = New System.Drawing.Size(919, 607)
        Me.TabInne.TabIndex = 4
        Me.TabInne.Text = "Inne"
        Me.TabInne.UseVisualStyleBackColor = True
        '
        'GBoxP9
        '
        Me.GBoxP9.Controls.Add(Me.TxtP9)
        Me.GBoxP9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxP9.Location = New System.Drawing.Point(3, 312)
        Me.GBoxP9.Name = "GBoxP9"
        Me.GBoxP9.Size = New System.Drawing.Size(913, 292)
        Me.GBoxP9.TabIndex = 4
        Me.GBoxP9.TabStop = False
        Me.GBoxP9.Text = "Wskazanie zastosowanych zasad rachunkowości przewidzianych dla jednostek mikro z " & _
    "wyszczególnieniem wybranych uproszczeń"
        '
        'TxtP9
        '
        Me.TxtP9.AcceptsReturn = True
        Me.TxtP9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtP9.Location = New System.Drawing.Point(3, 18)
        Me.TxtP9.MaxLength = 3500
        Me.TxtP9.Multiline = True
        Me.TxtP9.Name = "TxtP9"
        Me.TxtP9.Size = New System.Drawing.Size(907, 271)
        Me.TxtP9.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ListVPozycje)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(913, 309)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Informacja uszczegóławiająca, wynikająca z potrzeb lub specyfiki jednostki"
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListVPozycje.ContextMenuStrip = Me.CtxMnuStrPozycje
        Me.ListVPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVPozycje.FullRowSelect = True
        Me.ListVPozycje.HideSelection = False
        Me.ListVPozycje.Location = New System.Drawing.Point(3, 18)
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(907, 288)
        Me.ListVPozycje.SmallImageList = Me.ImgList
        Me.ListVPozycje.TabIndex = 0
        Me.ListVPozycje.UseCompatibleStateImageBehavior = False
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nazwa"
        Me.ColumnHeader1.Width = 400
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Opis"
        Me.ColumnHeader2.Width = 400
        '
        'CtxMnuStrPozycje
        '
        Me.CtxMnuStrPozycje.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuPozycjeNew, Me.CtxMnuPozycjeOpen, Me.CtxMnuPozycjeDelete})
        Me.CtxMnuStrPozycje.Name = "CtxMnuStrPozycje"
        Me.CtxMnuStrPozycje.Size = New System.Drawing.Size(135, 70)
        '
        'CtxMnuPozycjeNew
        '
        Me.CtxMnuPozycjeNew.Name = "CtxMnuPozycjeNew"
        Me.CtxMnuPozycjeNew.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuPozycjeNew.Tag = "POZYCJAADD"
        Me.CtxMnuPozycjeNew.Text = "Dodaj"
        '
        'CtxMnuPozycjeOpen
        '
        Me.CtxMnuPozycjeOpen.Name = "CtxMnuPozycjeOpen"
        Me.CtxMnuPozycjeOpen.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuPozycjeOpen.Tag = "POZYCJAOPEN"
        Me.CtxMnuPozycjeOpen.Text = "Edycja"
        '
        'CtxMnuPozycjeDelete
        '
        Me.CtxMnuPozycjeDelete.Name = "CtxMnuPozycjeDelete"
        Me.CtxMnuPozycjeDelete.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuPozycjeDelete.Tag = "POZYCJADELETE"
        Me.CtxMnuPozycjeDelete.Text = "Usuń"
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "blank.ico")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(343, 17)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "metod wyceny aktywów i pasywów (także amortyzacji)"
        '
        'frmSFKrsWprowadzenieIn
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(927, 673)
        Me.Name = "frmSFKrsWprowadzenieIn"
        Me.Text = "Wprowadzenie (inna)"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.Tab.ResumeLayout(False)
        Me.TabPodmiot.ResumeLayout(False)
        Me.GBoxP5.ResumeLayout(False)
        Me.GBoxP5.PerformLayout()
        Me.GBoxP4Bool.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GBoxPodmiot.ResumeLayout(False)
        Me.GBoxPodmiot.PerformLayout()
        Me.TabPolitykaRach01.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GBoxP4Tekst.ResumeLayout(False)
        Me.GBoxP4Tekst.PerformLayout()
        Me.TabPolitykaRach02.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabInne.ResumeLayout(False)
        Me.GBoxP9.ResumeLayout(False)
        Me.GBoxP9.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.CtxMnuStrPozycje.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tab As TabControl
    Friend WithEvents TabPodmiot As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TxtPoczta As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents TxtKodPocztowy As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents TxtMiejscowosc As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TxtNrLokalu As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TxtNrDomu As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TxtUlica As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtGmina As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtPowiat As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtWojewodztwo As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtKodKraju As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents GBoxPodmiot As GroupBox
    Friend WithEvents TxtPkd As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtKrs As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtNazwaFirmy As TextBox
    Friend WithEvents TabPolitykaRach01 As TabPage
    Friend WithEvents GBoxP4Tekst As GroupBox
    Friend WithEvents TxtP7A As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TxtP7B As TextBox
    Friend WithEvents TabPolitykaRach02 As TabPage
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents TxtP7D As TextBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents TxtP7C As TextBox
    Friend WithEvents TabInne As TabPage
    Friend WithEvents GBoxP9 As GroupBox
    Friend WithEvents TxtP9 As TextBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents ListVPozycje As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents GBoxP5 As GroupBox
    Friend WithEvents TxtP5C As TextBox
    Friend WithEvents ChkP5A As CheckBox
    Friend WithEvents GBoxP4Bool As GroupBox
    Friend WithEvents ChkP4In As CheckBox
    Friend WithEvents CtxMnuStrPozycje As ContextMenuStrip
    Friend WithEvents CtxMnuPozycjeNew As ToolStripMenuItem
    Friend WithEvents CtxMnuPozycjeOpen As ToolStripMenuItem
    Friend WithEvents CtxMnuPozycjeDelete As ToolStripMenuItem
    Friend WithEvents ImgList As ImageList
    Friend WithEvents Rb5BNo As RadioButton
    Friend WithEvents Rb5BYes As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents Label15 As Label
End Class
