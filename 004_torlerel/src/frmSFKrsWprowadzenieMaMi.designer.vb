<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSFKrsWprowadzenieMaMi
    Inherits torlerel.frmBaseItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSFKrsWprowadzenieMaMi))
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabPodmiot = New System.Windows.Forms.TabPage()
        Me.GBoxP5 = New System.Windows.Forms.GroupBox()
        Me.Rb5BNo = New System.Windows.Forms.RadioButton()
        Me.Rb5BYes = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtP5C = New System.Windows.Forms.TextBox()
        Me.ChkP5A = New System.Windows.Forms.CheckBox()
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtP6C = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtP6B = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtP6A = New System.Windows.Forms.TextBox()
        Me.TabInne = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ListVPozycje = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuStrPozycje = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuPozycjeNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuPozycjeOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuPozycjeDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxP4Tekst = New System.Windows.Forms.GroupBox()
        Me.TxtP4 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout
        Me.Tab.SuspendLayout
        Me.TabPodmiot.SuspendLayout
        Me.GBoxP5.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.GBoxPodmiot.SuspendLayout
        Me.TabPolitykaRach01.SuspendLayout
        Me.GroupBox4.SuspendLayout
        Me.GroupBox3.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.TabInne.SuspendLayout
        Me.GroupBox5.SuspendLayout
        Me.CtxMnuStrPozycje.SuspendLayout
        Me.GBoxP4Tekst.SuspendLayout
        Me.SuspendLayout
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(925, 602)
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabPodmiot)
        Me.Tab.Controls.Add(Me.TabPolitykaRach01)
        Me.Tab.Controls.Add(Me.TabInne)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(925, 602)
        Me.Tab.TabIndex = 2
        '
        'TabPodmiot
        '
        Me.TabPodmiot.Controls.Add(Me.GBoxP5)
        Me.TabPodmiot.Controls.Add(Me.GroupBox2)
        Me.TabPodmiot.Controls.Add(Me.GBoxPodmiot)
        Me.TabPodmiot.Location = New System.Drawing.Point(4, 25)
        Me.TabPodmiot.Name = "TabPodmiot"
        Me.TabPodmiot.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPodmiot.Size = New System.Drawing.Size(917, 573)
        Me.TabPodmiot.TabIndex = 0
        Me.TabPodmiot.Text = "Podmiot"
        Me.TabPodmiot.UseVisualStyleBackColor = true
        '
        'GBoxP5
        '
        Me.GBoxP5.Controls.Add(Me.Rb5BNo)
        Me.GBoxP5.Controls.Add(Me.Rb5BYes)
        Me.GBoxP5.Controls.Add(Me.Label4)
        Me.GBoxP5.Controls.Add(Me.TxtP5C)
        Me.GBoxP5.Controls.Add(Me.ChkP5A)
        Me.GBoxP5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxP5.Location = New System.Drawing.Point(3, 305)
        Me.GBoxP5.Name = "GBoxP5"
        Me.GBoxP5.Size = New System.Drawing.Size(911, 265)
        Me.GBoxP5.TabIndex = 3
        Me.GBoxP5.TabStop = false
        '
        'Rb5BNo
        '
        Me.Rb5BNo.AutoSize = true
        Me.Rb5BNo.Location = New System.Drawing.Point(788, 48)
        Me.Rb5BNo.Name = "Rb5BNo"
        Me.Rb5BNo.Size = New System.Drawing.Size(50, 21)
        Me.Rb5BNo.TabIndex = 7
        Me.Rb5BNo.TabStop = true
        Me.Rb5BNo.Text = "Nie"
        Me.Rb5BNo.UseVisualStyleBackColor = true
        '
        'Rb5BYes
        '
        Me.Rb5BYes.AutoSize = true
        Me.Rb5BYes.Location = New System.Drawing.Point(714, 48)
        Me.Rb5BYes.Name = "Rb5BYes"
        Me.Rb5BYes.Size = New System.Drawing.Size(53, 21)
        Me.Rb5BYes.TabIndex = 6
        Me.Rb5BYes.TabStop = true
        Me.Rb5BYes.Text = "Tak"
        Me.Rb5BYes.UseVisualStyleBackColor = true
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(3, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(664, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Wskazanie, czy nie istnieją okoliczności wskazujące na zagrożenie kontynuowania p"& _ 
    "rzez nią działalności"
        '
        'TxtP5C
        '
        Me.TxtP5C.AcceptsReturn = true
        Me.TxtP5C.Location = New System.Drawing.Point(6, 75)
        Me.TxtP5C.MaxLength = 3500
        Me.TxtP5C.Multiline = true
        Me.TxtP5C.Name = "TxtP5C"
        Me.TxtP5C.Size = New System.Drawing.Size(896, 182)
        Me.TxtP5C.TabIndex = 2
        '
        'ChkP5A
        '
        Me.ChkP5A.AutoSize = true
        Me.ChkP5A.Location = New System.Drawing.Point(6, 21)
        Me.ChkP5A.Name = "ChkP5A"
        Me.ChkP5A.Size = New System.Drawing.Size(825, 21)
        Me.ChkP5A.TabIndex = 0
        Me.ChkP5A.Text = "Sprawozdanie finansowe zostało sporządzone przy założeniu kontynuowania działalno"& _ 
    "ści w dającej się przewidzieć przyszłości"
        Me.ChkP5A.UseVisualStyleBackColor = true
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
        Me.GroupBox2.Size = New System.Drawing.Size(911, 152)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "Adres"
        '
        'TxtPoczta
        '
        Me.TxtPoczta.Enabled = false
        Me.TxtPoczta.Location = New System.Drawing.Point(684, 107)
        Me.TxtPoczta.MaxLength = 250
        Me.TxtPoczta.Name = "TxtPoczta"
        Me.TxtPoczta.Size = New System.Drawing.Size(218, 22)
        Me.TxtPoczta.TabIndex = 44
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.Location = New System.Drawing.Point(681, 85)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 17)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "Poczta"
        '
        'TxtKodPocztowy
        '
        Me.TxtKodPocztowy.Enabled = false
        Me.TxtKodPocztowy.Location = New System.Drawing.Point(586, 107)
        Me.TxtKodPocztowy.MaxLength = 250
        Me.TxtKodPocztowy.Name = "TxtKodPocztowy"
        Me.TxtKodPocztowy.Size = New System.Drawing.Size(92, 22)
        Me.TxtKodPocztowy.TabIndex = 42
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.Location = New System.Drawing.Point(583, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 17)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Kod pocztowy"
        '
        'TxtMiejscowosc
        '
        Me.TxtMiejscowosc.Enabled = false
        Me.TxtMiejscowosc.Location = New System.Drawing.Point(684, 45)
        Me.TxtMiejscowosc.MaxLength = 250
        Me.TxtMiejscowosc.Name = "TxtMiejscowosc"
        Me.TxtMiejscowosc.Size = New System.Drawing.Size(218, 22)
        Me.TxtMiejscowosc.TabIndex = 40
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.Location = New System.Drawing.Point(681, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 17)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Miejscowość"
        '
        'TxtNrLokalu
        '
        Me.TxtNrLokalu.Enabled = false
        Me.TxtNrLokalu.Location = New System.Drawing.Point(350, 107)
        Me.TxtNrLokalu.MaxLength = 250
        Me.TxtNrLokalu.Name = "TxtNrLokalu"
        Me.TxtNrLokalu.Size = New System.Drawing.Size(104, 22)
        Me.TxtNrLokalu.TabIndex = 38
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Location = New System.Drawing.Point(347, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 17)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Nr lokalu"
        '
        'TxtNrDomu
        '
        Me.TxtNrDomu.Enabled = false
        Me.TxtNrDomu.Location = New System.Drawing.Point(236, 107)
        Me.TxtNrDomu.MaxLength = 250
        Me.TxtNrDomu.Name = "TxtNrDomu"
        Me.TxtNrDomu.Size = New System.Drawing.Size(104, 22)
        Me.TxtNrDomu.TabIndex = 36
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Location = New System.Drawing.Point(233, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 17)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "Nr domu"
        '
        'TxtUlica
        '
        Me.TxtUlica.Enabled = false
        Me.TxtUlica.Location = New System.Drawing.Point(12, 107)
        Me.TxtUlica.MaxLength = 250
        Me.TxtUlica.Name = "TxtUlica"
        Me.TxtUlica.Size = New System.Drawing.Size(218, 22)
        Me.TxtUlica.TabIndex = 34
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Location = New System.Drawing.Point(9, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 17)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Ulica"
        '
        'TxtGmina
        '
        Me.TxtGmina.Enabled = false
        Me.TxtGmina.Location = New System.Drawing.Point(460, 45)
        Me.TxtGmina.MaxLength = 250
        Me.TxtGmina.Name = "TxtGmina"
        Me.TxtGmina.Size = New System.Drawing.Size(218, 22)
        Me.TxtGmina.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(457, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 17)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Gmina"
        '
        'TxtPowiat
        '
        Me.TxtPowiat.Enabled = false
        Me.TxtPowiat.Location = New System.Drawing.Point(236, 45)
        Me.TxtPowiat.MaxLength = 250
        Me.TxtPowiat.Name = "TxtPowiat"
        Me.TxtPowiat.Size = New System.Drawing.Size(218, 22)
        Me.TxtPowiat.TabIndex = 30
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(233, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 17)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Powiat"
        '
        'TxtWojewodztwo
        '
        Me.TxtWojewodztwo.Enabled = false
        Me.TxtWojewodztwo.Location = New System.Drawing.Point(83, 45)
        Me.TxtWojewodztwo.MaxLength = 250
        Me.TxtWojewodztwo.Name = "TxtWojewodztwo"
        Me.TxtWojewodztwo.Size = New System.Drawing.Size(147, 22)
        Me.TxtWojewodztwo.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Location = New System.Drawing.Point(80, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 17)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Województwo"
        '
        'TxtKodKraju
        '
        Me.TxtKodKraju.Enabled = false
        Me.TxtKodKraju.Location = New System.Drawing.Point(12, 45)
        Me.TxtKodKraju.MaxLength = 250
        Me.TxtKodKraju.Name = "TxtKodKraju"
        Me.TxtKodKraju.Size = New System.Drawing.Size(65, 22)
        Me.TxtKodKraju.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(9, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 17)
        Me.Label5.TabIndex = 25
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
        Me.GBoxPodmiot.Size = New System.Drawing.Size(911, 150)
        Me.GBoxPodmiot.TabIndex = 0
        Me.GBoxPodmiot.TabStop = false
        '
        'TxtPkd
        '
        Me.TxtPkd.Enabled = false
        Me.TxtPkd.Location = New System.Drawing.Point(237, 105)
        Me.TxtPkd.MaxLength = 250
        Me.TxtPkd.Name = "TxtPkd"
        Me.TxtPkd.Size = New System.Drawing.Size(666, 22)
        Me.TxtPkd.TabIndex = 30
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(234, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 17)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "PKD"
        '
        'TxtKrs
        '
        Me.TxtKrs.Enabled = false
        Me.TxtKrs.Location = New System.Drawing.Point(10, 105)
        Me.TxtKrs.MaxLength = 250
        Me.TxtKrs.Name = "TxtKrs"
        Me.TxtKrs.Size = New System.Drawing.Size(218, 22)
        Me.TxtKrs.TabIndex = 28
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(7, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 17)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Numer KRS"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(10, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 17)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Nazwa podmiotu"
        '
        'TxtNazwaFirmy
        '
        Me.TxtNazwaFirmy.Enabled = false
        Me.TxtNazwaFirmy.Location = New System.Drawing.Point(10, 43)
        Me.TxtNazwaFirmy.MaxLength = 250
        Me.TxtNazwaFirmy.Name = "TxtNazwaFirmy"
        Me.TxtNazwaFirmy.Size = New System.Drawing.Size(893, 22)
        Me.TxtNazwaFirmy.TabIndex = 25
        '
        'TabPolitykaRach01
        '
        Me.TabPolitykaRach01.Controls.Add(Me.GroupBox4)
        Me.TabPolitykaRach01.Controls.Add(Me.GroupBox3)
        Me.TabPolitykaRach01.Controls.Add(Me.GroupBox1)
        Me.TabPolitykaRach01.Location = New System.Drawing.Point(4, 25)
        Me.TabPolitykaRach01.Name = "TabPolitykaRach01"
        Me.TabPolitykaRach01.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPolitykaRach01.Size = New System.Drawing.Size(917, 573)
        Me.TabPolitykaRach01.TabIndex = 2
        Me.TabPolitykaRach01.Text = "Polityka rachunkowości"
        Me.TabPolitykaRach01.UseVisualStyleBackColor = true
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TxtP6C)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Location = New System.Drawing.Point(3, 386)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(911, 248)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = false
        Me.GroupBox4.Text = "ustalenia sposobu sporządzenia sprawozdania finansowego"
        '
        'TxtP6C
        '
        Me.TxtP6C.AcceptsReturn = true
        Me.TxtP6C.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtP6C.Location = New System.Drawing.Point(3, 18)
        Me.TxtP6C.MaxLength = 3500
        Me.TxtP6C.Multiline = true
        Me.TxtP6C.Name = "TxtP6C"
        Me.TxtP6C.Size = New System.Drawing.Size(905, 227)
        Me.TxtP6C.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TxtP6B)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(3, 179)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(911, 207)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = false
        Me.GroupBox3.Text = "ustalenia wyniku finansowego"
        '
        'TxtP6B
        '
        Me.TxtP6B.AcceptsReturn = true
        Me.TxtP6B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtP6B.Location = New System.Drawing.Point(3, 18)
        Me.TxtP6B.MaxLength = 3500
        Me.TxtP6B.Multiline = true
        Me.TxtP6B.Name = "TxtP6B"
        Me.TxtP6B.Size = New System.Drawing.Size(905, 186)
        Me.TxtP6B.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.TxtP6A)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(911, 176)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Omówienie przyjętych zasad (polityki) rachunkowości, w zakresie w jakim ustawa po"& _ 
    "zostawia jednostce prawo wyboru, w tym:"
        '
        'TxtP6A
        '
        Me.TxtP6A.AcceptsReturn = true
        Me.TxtP6A.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TxtP6A.Location = New System.Drawing.Point(3, 53)
        Me.TxtP6A.MaxLength = 3500
        Me.TxtP6A.Multiline = true
        Me.TxtP6A.Name = "TxtP6A"
        Me.TxtP6A.Size = New System.Drawing.Size(905, 120)
        Me.TxtP6A.TabIndex = 0
        '
        'TabInne
        '
        Me.TabInne.Controls.Add(Me.GroupBox5)
        Me.TabInne.Controls.Add(Me.GBoxP4Tekst)
        Me.TabInne.Location = New System.Drawing.Point(4, 25)
        Me.TabInne.Name = "TabInne"
        Me.TabInne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabInne.Size = New System.Drawing.Size(917, 573)
        Me.TabInne.TabIndex = 1
        Me.TabInne.Text = "Inne"
        Me.TabInne.UseVisualStyleBackColor = true
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ListVPozycje)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox5.Location = New System.Drawing.Point(3, 245)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(911, 309)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = false
        Me.GroupBox5.Text = "Informacja uszczegóławiająca, wynikająca z potrzeb lub specyfiki jednostki"
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListVPozycje.ContextMenuStrip = Me.CtxMnuStrPozycje
        Me.ListVPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVPozycje.FullRowSelect = true
        Me.ListVPozycje.HideSelection = false
        Me.ListVPozycje.Location = New System.Drawing.Point(3, 18)
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(905, 288)
        Me.ListVPozycje.SmallImageList = Me.ImgList
        Me.ListVPozycje.TabIndex = 0
        Me.ListVPozycje.UseCompatibleStateImageBehavior = false
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nazwa"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Opis"
        Me.ColumnHeader2.Width = 200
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
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "blank.ico")
        '
        'GBoxP4Tekst
        '
        Me.GBoxP4Tekst.Controls.Add(Me.TxtP4)
        Me.GBoxP4Tekst.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxP4Tekst.Location = New System.Drawing.Point(3, 3)
        Me.GBoxP4Tekst.Name = "GBoxP4Tekst"
        Me.GBoxP4Tekst.Size = New System.Drawing.Size(911, 242)
        Me.GBoxP4Tekst.TabIndex = 0
        Me.GBoxP4Tekst.TabStop = false
        Me.GBoxP4Tekst.Text = "Wskazanie zastosowanych uproszczeń przewidzianych dla jednostek małych"
        '
        'TxtP4
        '
        Me.TxtP4.AcceptsReturn = true
        Me.TxtP4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtP4.Location = New System.Drawing.Point(3, 18)
        Me.TxtP4.MaxLength = 3500
        Me.TxtP4.Multiline = true
        Me.TxtP4.Name = "TxtP4"
        Me.TxtP4.Size = New System.Drawing.Size(905, 221)
        Me.TxtP4.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.Location = New System.Drawing.Point(6, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(343, 17)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "metod wyceny aktywów i pasywów (także amortyzacji)"
        '
        'frmSFKrsWprowadzenieMaMi
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(925, 639)
        Me.Name = "frmSFKrsWprowadzenieMaMi"
        Me.Text = "Wprowadzenie (mała, mikro)"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(false)
        Me.Tab.ResumeLayout(false)
        Me.TabPodmiot.ResumeLayout(false)
        Me.GBoxP5.ResumeLayout(false)
        Me.GBoxP5.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GBoxPodmiot.ResumeLayout(false)
        Me.GBoxPodmiot.PerformLayout
        Me.TabPolitykaRach01.ResumeLayout(false)
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.TabInne.ResumeLayout(false)
        Me.GroupBox5.ResumeLayout(false)
        Me.CtxMnuStrPozycje.ResumeLayout(false)
        Me.GBoxP4Tekst.ResumeLayout(false)
        Me.GBoxP4Tekst.PerformLayout
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabPodmiot As System.Windows.Forms.TabPage
    Friend WithEvents GBoxP5 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtP5C As System.Windows.Forms.TextBox
    Friend WithEvents ChkP5A As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxPodmiot As System.Windows.Forms.GroupBox
    Friend WithEvents TabPolitykaRach01 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtP6C As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtP6B As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtP6A As System.Windows.Forms.TextBox
    Friend WithEvents TabInne As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ListVPozycje As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GBoxP4Tekst As System.Windows.Forms.GroupBox
    Friend WithEvents TxtP4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPkd As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtKrs As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwaFirmy As System.Windows.Forms.TextBox
    Friend WithEvents TxtPoczta As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtKodPocztowy As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtMiejscowosc As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtNrLokalu As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtNrDomu As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtUlica As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtGmina As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtPowiat As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtWojewodztwo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtKodKraju As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CtxMnuStrPozycje As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuPozycjeNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuPozycjeOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuPozycjeDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImgList As System.Windows.Forms.ImageList
    Friend WithEvents Rb5BNo As System.Windows.Forms.RadioButton
    Friend WithEvents Rb5BYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label15 As Label
End Class
