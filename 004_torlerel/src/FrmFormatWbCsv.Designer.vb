<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmFormatWbCsv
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabOgolne = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtSepDec = New System.Windows.Forms.TextBox()
        Me.TxtSepMultiTextField = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtSepField = New System.Windows.Forms.TextBox()
        Me.ChkHeaderRow = New System.Windows.Forms.CheckBox()
        Me.ChkFooterRow = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CboDateFormat = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboLineEndType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboCodePage = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabDataKwota = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.ChkKwotaWGroszach = New System.Windows.Forms.CheckBox()
        Me.NUpDnNrPolaKwotaOperacji = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NUpDnNrPolaDataOperacji = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabRodzajOperacji = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RbTypRodzajuOperacjiPolozenieRachGl = New System.Windows.Forms.RadioButton()
        Me.RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata = New System.Windows.Forms.RadioButton()
        Me.RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata = New System.Windows.Forms.RadioButton()
        Me.TxtTypRodzajuOperacjiKodyWyplat = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtTypRodzajuOperacjiKodyWplat = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NUpDnNrPolaKodRodzajuOperacji = New System.Windows.Forms.NumericUpDown()
        Me.RbTypRodzajuOperacjiKodWPolu = New System.Windows.Forms.RadioButton()
        Me.TabRachunekGlowny = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.NUpDnNrPolaRachunekGlNaglowek = New System.Windows.Forms.NumericUpDown()
        Me.RbRachunekGlWierszNaglowka = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.RbRachunekGlBrak = New System.Windows.Forms.RadioButton()
        Me.RbRachunekGlZRachWirtualnego = New System.Windows.Forms.RadioButton()
        Me.NUpDnNrPolaRachunekGlWyplata = New System.Windows.Forms.NumericUpDown()
        Me.RbRachunekGlPole = New System.Windows.Forms.RadioButton()
        Me.NUpDnNrPolaRachunekGlWplata = New System.Windows.Forms.NumericUpDown()
        Me.TabRachunekKontrahenta = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.RbRachunekKontrahPole = New System.Windows.Forms.RadioButton()
        Me.RbRachunekKontrahBrak = New System.Windows.Forms.RadioButton()
        Me.NUpDnNrPolaRachunekKontrahWyplata = New System.Windows.Forms.NumericUpDown()
        Me.NUpDnNrPolaRachunekKontrahWplata = New System.Windows.Forms.NumericUpDown()
        Me.TabNadawcaOdbiorca = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.NUpDnNrPolaKontrahInfo04Wyplata = New System.Windows.Forms.NumericUpDown()
        Me.NUpDnNrPolaKontrahInfo03Wyplata = New System.Windows.Forms.NumericUpDown()
        Me.NUpDnNrPolaKontrahInfo02Wyplata = New System.Windows.Forms.NumericUpDown()
        Me.NUpDnNrPolaKontrahInfo01Wyplata = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.NUpDnNrPolaKontrahInfo04Wplata = New System.Windows.Forms.NumericUpDown()
        Me.ChkKontrahInfo04 = New System.Windows.Forms.CheckBox()
        Me.NUpDnNrPolaKontrahInfo03Wplata = New System.Windows.Forms.NumericUpDown()
        Me.ChkKontrahInfo03 = New System.Windows.Forms.CheckBox()
        Me.NUpDnNrPolaKontrahInfo02Wplata = New System.Windows.Forms.NumericUpDown()
        Me.ChkKontrahInfo02 = New System.Windows.Forms.CheckBox()
        Me.NUpDnNrPolaKontrahInfo01Wplata = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabTrescOperacji = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkTrescDolaczKontrah = New System.Windows.Forms.CheckBox()
        Me.NUpDnNrPolaTresc04 = New System.Windows.Forms.NumericUpDown()
        Me.ChkTresc04 = New System.Windows.Forms.CheckBox()
        Me.NUpDnNrPolaTresc03 = New System.Windows.Forms.NumericUpDown()
        Me.ChkTresc03 = New System.Windows.Forms.CheckBox()
        Me.NUpDnNrPolaTresc02 = New System.Windows.Forms.NumericUpDown()
        Me.ChkTresc02 = New System.Windows.Forms.CheckBox()
        Me.NUpDnNrPolaTresc01 = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabRachunekWirtualny = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.NUpDnRachunekWirtIloscZnakow = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ChkRachunekWirtPoprzFraza = New System.Windows.Forms.CheckBox()
        Me.TxtRachunekWirtFraza = New System.Windows.Forms.TextBox()
        Me.RbRachunekWirtBrak = New System.Windows.Forms.RadioButton()
        Me.RbRachunekWirtPole = New System.Windows.Forms.RadioButton()
        Me.NUpDnNrPolaRachunekWirt = New System.Windows.Forms.NumericUpDown()
        Me.TabKosztyPrzychody = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtPrzychodyKody = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtKosztyKody = New System.Windows.Forms.TextBox()
        Me.RbKosztyPrzychodyBrak = New System.Windows.Forms.RadioButton()
        Me.RbKosztyPrzychodyPole = New System.Windows.Forms.RadioButton()
        Me.NUpDnNrPolaKosztyPrzychody = New System.Windows.Forms.NumericUpDown()
        Me.PanelFill.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabOgolne.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabDataKwota.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.NUpDnNrPolaKwotaOperacji, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaDataOperacji, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabRodzajOperacji.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NUpDnNrPolaKodRodzajuOperacji, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabRachunekGlowny.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NUpDnNrPolaRachunekGlNaglowek, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaRachunekGlWyplata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaRachunekGlWplata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabRachunekKontrahenta.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.NUpDnNrPolaRachunekKontrahWyplata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaRachunekKontrahWplata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNadawcaOdbiorca.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.NUpDnNrPolaKontrahInfo04Wyplata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaKontrahInfo03Wyplata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaKontrahInfo02Wyplata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaKontrahInfo01Wyplata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaKontrahInfo04Wplata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaKontrahInfo03Wplata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaKontrahInfo02Wplata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaKontrahInfo01Wplata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabTrescOperacji.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NUpDnNrPolaTresc04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaTresc03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaTresc02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaTresc01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabRachunekWirtualny.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.NUpDnRachunekWirtIloscZnakow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpDnNrPolaRachunekWirt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabKosztyPrzychody.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.NUpDnNrPolaKosztyPrzychody, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.TabControl1)
        Me.PanelFill.Size = New System.Drawing.Size(1047, 406)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabOgolne)
        Me.TabControl1.Controls.Add(Me.TabDataKwota)
        Me.TabControl1.Controls.Add(Me.TabRodzajOperacji)
        Me.TabControl1.Controls.Add(Me.TabRachunekGlowny)
        Me.TabControl1.Controls.Add(Me.TabRachunekKontrahenta)
        Me.TabControl1.Controls.Add(Me.TabNadawcaOdbiorca)
        Me.TabControl1.Controls.Add(Me.TabTrescOperacji)
        Me.TabControl1.Controls.Add(Me.TabRachunekWirtualny)
        Me.TabControl1.Controls.Add(Me.TabKosztyPrzychody)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1047, 406)
        Me.TabControl1.TabIndex = 2
        '
        'TabOgolne
        '
        Me.TabOgolne.Controls.Add(Me.GroupBox2)
        Me.TabOgolne.Location = New System.Drawing.Point(4, 25)
        Me.TabOgolne.Name = "TabOgolne"
        Me.TabOgolne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOgolne.Size = New System.Drawing.Size(1039, 377)
        Me.TabOgolne.TabIndex = 0
        Me.TabOgolne.Text = "Ogólne"
        Me.TabOgolne.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtNazwa)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.TxtSepDec)
        Me.GroupBox2.Controls.Add(Me.TxtSepMultiTextField)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.TxtSepField)
        Me.GroupBox2.Controls.Add(Me.ChkHeaderRow)
        Me.GroupBox2.Controls.Add(Me.ChkFooterRow)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.CboDateFormat)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.CboLineEndType)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.CboCodePage)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1033, 371)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(20, 42)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(772, 22)
        Me.TxtNazwa.TabIndex = 34
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(18, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 17)
        Me.Label22.TabIndex = 33
        Me.Label22.Text = "Nazwa"
        '
        'TxtSepDec
        '
        Me.TxtSepDec.Location = New System.Drawing.Point(331, 220)
        Me.TxtSepDec.MaxLength = 1
        Me.TxtSepDec.Name = "TxtSepDec"
        Me.TxtSepDec.Size = New System.Drawing.Size(35, 22)
        Me.TxtSepDec.TabIndex = 32
        '
        'TxtSepMultiTextField
        '
        Me.TxtSepMultiTextField.Location = New System.Drawing.Point(239, 183)
        Me.TxtSepMultiTextField.MaxLength = 1
        Me.TxtSepMultiTextField.Name = "TxtSepMultiTextField"
        Me.TxtSepMultiTextField.Size = New System.Drawing.Size(35, 22)
        Me.TxtSepMultiTextField.TabIndex = 31
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(18, 223)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(307, 17)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "Separatorem miejsc dziesiętnych liczb jest znak"
        '
        'TxtSepField
        '
        Me.TxtSepField.Location = New System.Drawing.Point(239, 143)
        Me.TxtSepField.MaxLength = 1
        Me.TxtSepField.Name = "TxtSepField"
        Me.TxtSepField.Size = New System.Drawing.Size(35, 22)
        Me.TxtSepField.TabIndex = 29
        '
        'ChkHeaderRow
        '
        Me.ChkHeaderRow.AutoSize = True
        Me.ChkHeaderRow.Location = New System.Drawing.Point(21, 264)
        Me.ChkHeaderRow.Name = "ChkHeaderRow"
        Me.ChkHeaderRow.Size = New System.Drawing.Size(791, 21)
        Me.ChkHeaderRow.TabIndex = 22
        Me.ChkHeaderRow.Text = "Pierwszym wierszem w pliku jest nagłówek, np. lista nazw pól, ogólne informacje o " & _
    "zawartości pliku, saldo początkowe, itp."
        Me.ChkHeaderRow.UseVisualStyleBackColor = True
        '
        'ChkFooterRow
        '
        Me.ChkFooterRow.AutoSize = True
        Me.ChkFooterRow.Location = New System.Drawing.Point(21, 302)
        Me.ChkFooterRow.Name = "ChkFooterRow"
        Me.ChkFooterRow.Size = New System.Drawing.Size(446, 21)
        Me.ChkFooterRow.TabIndex = 23
        Me.ChkFooterRow.Text = "Ostatnim wierszem w pliku jest stopka, np. podsumowanie operacji"
        Me.ChkFooterRow.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 186)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(208, 17)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Separator linii w polu tekstowym"
        '
        'CboDateFormat
        '
        Me.CboDateFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDateFormat.FormattingEnabled = True
        Me.CboDateFormat.Location = New System.Drawing.Point(539, 97)
        Me.CboDateFormat.Name = "CboDateFormat"
        Me.CboDateFormat.Size = New System.Drawing.Size(253, 24)
        Me.CboDateFormat.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(536, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(156, 17)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Format pola typu ""data"""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(173, 17)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Separatorem pól jest znak"
        '
        'CboLineEndType
        '
        Me.CboLineEndType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboLineEndType.FormattingEnabled = True
        Me.CboLineEndType.Location = New System.Drawing.Point(280, 97)
        Me.CboLineEndType.Name = "CboLineEndType"
        Me.CboLineEndType.Size = New System.Drawing.Size(253, 24)
        Me.CboLineEndType.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(277, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(181, 17)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Znakiem końca wiersza jest"
        '
        'CboCodePage
        '
        Me.CboCodePage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCodePage.FormattingEnabled = True
        Me.CboCodePage.Location = New System.Drawing.Point(21, 97)
        Me.CboCodePage.Name = "CboCodePage"
        Me.CboCodePage.Size = New System.Drawing.Size(253, 24)
        Me.CboCodePage.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Strona kodowa"
        '
        'TabDataKwota
        '
        Me.TabDataKwota.Controls.Add(Me.GroupBox7)
        Me.TabDataKwota.Location = New System.Drawing.Point(4, 25)
        Me.TabDataKwota.Name = "TabDataKwota"
        Me.TabDataKwota.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDataKwota.Size = New System.Drawing.Size(1039, 377)
        Me.TabDataKwota.TabIndex = 7
        Me.TabDataKwota.Text = "Data i kwota"
        Me.TabDataKwota.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ChkKwotaWGroszach)
        Me.GroupBox7.Controls.Add(Me.NUpDnNrPolaKwotaOperacji)
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Controls.Add(Me.NUpDnNrPolaDataOperacji)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1033, 371)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        '
        'ChkKwotaWGroszach
        '
        Me.ChkKwotaWGroszach.AutoSize = True
        Me.ChkKwotaWGroszach.Location = New System.Drawing.Point(23, 102)
        Me.ChkKwotaWGroszach.Name = "ChkKwotaWGroszach"
        Me.ChkKwotaWGroszach.Size = New System.Drawing.Size(453, 21)
        Me.ChkKwotaWGroszach.TabIndex = 39
        Me.ChkKwotaWGroszach.Text = "Kwota operacji podana jest w groszach, np. 12345 to 123 zł i 45 gr."
        Me.ChkKwotaWGroszach.UseVisualStyleBackColor = True
        '
        'NUpDnNrPolaKwotaOperacji
        '
        Me.NUpDnNrPolaKwotaOperacji.Location = New System.Drawing.Point(275, 63)
        Me.NUpDnNrPolaKwotaOperacji.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaKwotaOperacji.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaKwotaOperacji.Name = "NUpDnNrPolaKwotaOperacji"
        Me.NUpDnNrPolaKwotaOperacji.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaKwotaOperacji.TabIndex = 38
        Me.NUpDnNrPolaKwotaOperacji.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(223, 17)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Kwota operacji znajduje się w polu"
        '
        'NUpDnNrPolaDataOperacji
        '
        Me.NUpDnNrPolaDataOperacji.Location = New System.Drawing.Point(275, 28)
        Me.NUpDnNrPolaDataOperacji.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaDataOperacji.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaDataOperacji.Name = "NUpDnNrPolaDataOperacji"
        Me.NUpDnNrPolaDataOperacji.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaDataOperacji.TabIndex = 36
        Me.NUpDnNrPolaDataOperacji.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(215, 17)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Data operacji znajduje się w polu"
        '
        'TabRodzajOperacji
        '
        Me.TabRodzajOperacji.Controls.Add(Me.GroupBox3)
        Me.TabRodzajOperacji.Location = New System.Drawing.Point(4, 25)
        Me.TabRodzajOperacji.Name = "TabRodzajOperacji"
        Me.TabRodzajOperacji.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRodzajOperacji.Size = New System.Drawing.Size(1039, 377)
        Me.TabRodzajOperacji.TabIndex = 3
        Me.TabRodzajOperacji.Text = "Rodzaj operacji"
        Me.TabRodzajOperacji.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RbTypRodzajuOperacjiPolozenieRachGl)
        Me.GroupBox3.Controls.Add(Me.RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata)
        Me.GroupBox3.Controls.Add(Me.RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata)
        Me.GroupBox3.Controls.Add(Me.TxtTypRodzajuOperacjiKodyWyplat)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.TxtTypRodzajuOperacjiKodyWplat)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.NUpDnNrPolaKodRodzajuOperacji)
        Me.GroupBox3.Controls.Add(Me.RbTypRodzajuOperacjiKodWPolu)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1033, 371)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'RbTypRodzajuOperacjiPolozenieRachGl
        '
        Me.RbTypRodzajuOperacjiPolozenieRachGl.AutoSize = True
        Me.RbTypRodzajuOperacjiPolozenieRachGl.Location = New System.Drawing.Point(20, 266)
        Me.RbTypRodzajuOperacjiPolozenieRachGl.Name = "RbTypRodzajuOperacjiPolozenieRachGl"
        Me.RbTypRodzajuOperacjiPolozenieRachGl.Size = New System.Drawing.Size(450, 21)
        Me.RbTypRodzajuOperacjiPolozenieRachGl.TabIndex = 9
        Me.RbTypRodzajuOperacjiPolozenieRachGl.TabStop = True
        Me.RbTypRodzajuOperacjiPolozenieRachGl.Text = "O rodzaju operacji decyduje położenie numeru rachunku głównego"
        Me.RbTypRodzajuOperacjiPolozenieRachGl.UseVisualStyleBackColor = True
        '
        'RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata
        '
        Me.RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata.AutoSize = True
        Me.RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata.Location = New System.Drawing.Point(19, 62)
        Me.RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata.Name = "RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata"
        Me.RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata.Size = New System.Drawing.Size(767, 21)
        Me.RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata.TabIndex = 8
        Me.RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata.TabStop = True
        Me.RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata.Text = "O rodzaju operacji decyduje znak kwoty operacji: (-)  - obciążenie rachunku / wpła" & _
    "ta, (+) - uznanie rachunku / wypłata"
        Me.RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata.UseVisualStyleBackColor = True
        '
        'RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata
        '
        Me.RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata.AutoSize = True
        Me.RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata.Location = New System.Drawing.Point(20, 26)
        Me.RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata.Name = "RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata"
        Me.RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata.Size = New System.Drawing.Size(767, 21)
        Me.RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata.TabIndex = 7
        Me.RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata.TabStop = True
        Me.RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata.Text = "O rodzaju operacji decyduje znak kwoty operacji: (-)  - uznanie rachunku / wypłata" & _
    ", (+) - obciążenie rachunku / wpłata"
        Me.RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata.UseVisualStyleBackColor = True
        '
        'TxtTypRodzajuOperacjiKodyWyplat
        '
        Me.TxtTypRodzajuOperacjiKodyWyplat.Location = New System.Drawing.Point(44, 218)
        Me.TxtTypRodzajuOperacjiKodyWyplat.MaxLength = 2000
        Me.TxtTypRodzajuOperacjiKodyWyplat.Name = "TxtTypRodzajuOperacjiKodyWyplat"
        Me.TxtTypRodzajuOperacjiKodyWyplat.Size = New System.Drawing.Size(757, 22)
        Me.TxtTypRodzajuOperacjiKodyWyplat.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(41, 196)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(512, 17)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Wartości / kody dla operacji uznania rachunku / wypłaty (oddzielone średnikami)"
        '
        'TxtTypRodzajuOperacjiKodyWplat
        '
        Me.TxtTypRodzajuOperacjiKodyWplat.Location = New System.Drawing.Point(43, 159)
        Me.TxtTypRodzajuOperacjiKodyWplat.MaxLength = 2000
        Me.TxtTypRodzajuOperacjiKodyWplat.Name = "TxtTypRodzajuOperacjiKodyWplat"
        Me.TxtTypRodzajuOperacjiKodyWplat.Size = New System.Drawing.Size(757, 22)
        Me.TxtTypRodzajuOperacjiKodyWplat.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(41, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(523, 17)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Wartości / kody dla operacji obciążenia rachunku / wpłaty (oddzielone średnikami)"
        '
        'NUpDnNrPolaKodRodzajuOperacji
        '
        Me.NUpDnNrPolaKodRodzajuOperacji.Location = New System.Drawing.Point(372, 100)
        Me.NUpDnNrPolaKodRodzajuOperacji.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaKodRodzajuOperacji.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaKodRodzajuOperacji.Name = "NUpDnNrPolaKodRodzajuOperacji"
        Me.NUpDnNrPolaKodRodzajuOperacji.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaKodRodzajuOperacji.TabIndex = 1
        Me.NUpDnNrPolaKodRodzajuOperacji.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RbTypRodzajuOperacjiKodWPolu
        '
        Me.RbTypRodzajuOperacjiKodWPolu.AutoSize = True
        Me.RbTypRodzajuOperacjiKodWPolu.Location = New System.Drawing.Point(20, 100)
        Me.RbTypRodzajuOperacjiKodWPolu.Name = "RbTypRodzajuOperacjiKodWPolu"
        Me.RbTypRodzajuOperacjiKodWPolu.Size = New System.Drawing.Size(337, 21)
        Me.RbTypRodzajuOperacjiKodWPolu.TabIndex = 0
        Me.RbTypRodzajuOperacjiKodWPolu.TabStop = True
        Me.RbTypRodzajuOperacjiKodWPolu.Text = "O rodzaju operacji decyduje wartość / kod w polu"
        Me.RbTypRodzajuOperacjiKodWPolu.UseVisualStyleBackColor = True
        '
        'TabRachunekGlowny
        '
        Me.TabRachunekGlowny.Controls.Add(Me.GroupBox4)
        Me.TabRachunekGlowny.Location = New System.Drawing.Point(4, 25)
        Me.TabRachunekGlowny.Name = "TabRachunekGlowny"
        Me.TabRachunekGlowny.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRachunekGlowny.Size = New System.Drawing.Size(1039, 377)
        Me.TabRachunekGlowny.TabIndex = 5
        Me.TabRachunekGlowny.Text = "Rachunek główny"
        Me.TabRachunekGlowny.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.NUpDnNrPolaRachunekGlNaglowek)
        Me.GroupBox4.Controls.Add(Me.RbRachunekGlWierszNaglowka)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.RbRachunekGlBrak)
        Me.GroupBox4.Controls.Add(Me.RbRachunekGlZRachWirtualnego)
        Me.GroupBox4.Controls.Add(Me.NUpDnNrPolaRachunekGlWyplata)
        Me.GroupBox4.Controls.Add(Me.RbRachunekGlPole)
        Me.GroupBox4.Controls.Add(Me.NUpDnNrPolaRachunekGlWplata)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1033, 371)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        '
        'NUpDnNrPolaRachunekGlNaglowek
        '
        Me.NUpDnNrPolaRachunekGlNaglowek.Location = New System.Drawing.Point(488, 77)
        Me.NUpDnNrPolaRachunekGlNaglowek.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaRachunekGlNaglowek.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaRachunekGlNaglowek.Name = "NUpDnNrPolaRachunekGlNaglowek"
        Me.NUpDnNrPolaRachunekGlNaglowek.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaRachunekGlNaglowek.TabIndex = 21
        Me.NUpDnNrPolaRachunekGlNaglowek.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RbRachunekGlWierszNaglowka
        '
        Me.RbRachunekGlWierszNaglowka.AutoSize = True
        Me.RbRachunekGlWierszNaglowka.Location = New System.Drawing.Point(21, 77)
        Me.RbRachunekGlWierszNaglowka.Name = "RbRachunekGlWierszNaglowka"
        Me.RbRachunekGlWierszNaglowka.Size = New System.Drawing.Size(448, 21)
        Me.RbRachunekGlWierszNaglowka.TabIndex = 20
        Me.RbRachunekGlWierszNaglowka.TabStop = True
        Me.RbRachunekGlWierszNaglowka.Text = "Numer rachunku głównego znajduje się w wierszu nagłówka w polu"
        Me.RbRachunekGlWierszNaglowka.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(41, 193)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(202, 17)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "przy wypłacie / uznaniu, w polu"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(41, 155)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(213, 17)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "przy wpłacie / obciążeniu, w polu"
        '
        'RbRachunekGlBrak
        '
        Me.RbRachunekGlBrak.AutoSize = True
        Me.RbRachunekGlBrak.Location = New System.Drawing.Point(21, 31)
        Me.RbRachunekGlBrak.Name = "RbRachunekGlBrak"
        Me.RbRachunekGlBrak.Size = New System.Drawing.Size(318, 21)
        Me.RbRachunekGlBrak.TabIndex = 17
        Me.RbRachunekGlBrak.TabStop = True
        Me.RbRachunekGlBrak.Text = "W pliku nie ma informacji o rachunku głównym"
        Me.RbRachunekGlBrak.UseVisualStyleBackColor = True
        '
        'RbRachunekGlZRachWirtualnego
        '
        Me.RbRachunekGlZRachWirtualnego.AutoSize = True
        Me.RbRachunekGlZRachWirtualnego.Location = New System.Drawing.Point(21, 232)
        Me.RbRachunekGlZRachWirtualnego.Name = "RbRachunekGlZRachWirtualnego"
        Me.RbRachunekGlZRachWirtualnego.Size = New System.Drawing.Size(437, 21)
        Me.RbRachunekGlZRachWirtualnego.TabIndex = 16
        Me.RbRachunekGlZRachWirtualnego.TabStop = True
        Me.RbRachunekGlZRachWirtualnego.Text = "Numer rachunku głównego ustal z użyciem rachunku wirtualnego"
        Me.RbRachunekGlZRachWirtualnego.UseVisualStyleBackColor = True
        '
        'NUpDnNrPolaRachunekGlWyplata
        '
        Me.NUpDnNrPolaRachunekGlWyplata.Location = New System.Drawing.Point(301, 191)
        Me.NUpDnNrPolaRachunekGlWyplata.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaRachunekGlWyplata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaRachunekGlWyplata.Name = "NUpDnNrPolaRachunekGlWyplata"
        Me.NUpDnNrPolaRachunekGlWyplata.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaRachunekGlWyplata.TabIndex = 13
        Me.NUpDnNrPolaRachunekGlWyplata.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RbRachunekGlPole
        '
        Me.RbRachunekGlPole.AutoSize = True
        Me.RbRachunekGlPole.Location = New System.Drawing.Point(21, 122)
        Me.RbRachunekGlPole.Name = "RbRachunekGlPole"
        Me.RbRachunekGlPole.Size = New System.Drawing.Size(277, 21)
        Me.RbRachunekGlPole.TabIndex = 12
        Me.RbRachunekGlPole.TabStop = True
        Me.RbRachunekGlPole.Text = "Numer rachunku głównego znajduje się"
        Me.RbRachunekGlPole.UseVisualStyleBackColor = True
        '
        'NUpDnNrPolaRachunekGlWplata
        '
        Me.NUpDnNrPolaRachunekGlWplata.Location = New System.Drawing.Point(301, 153)
        Me.NUpDnNrPolaRachunekGlWplata.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaRachunekGlWplata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaRachunekGlWplata.Name = "NUpDnNrPolaRachunekGlWplata"
        Me.NUpDnNrPolaRachunekGlWplata.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaRachunekGlWplata.TabIndex = 11
        Me.NUpDnNrPolaRachunekGlWplata.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TabRachunekKontrahenta
        '
        Me.TabRachunekKontrahenta.Controls.Add(Me.GroupBox5)
        Me.TabRachunekKontrahenta.Location = New System.Drawing.Point(4, 25)
        Me.TabRachunekKontrahenta.Name = "TabRachunekKontrahenta"
        Me.TabRachunekKontrahenta.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRachunekKontrahenta.Size = New System.Drawing.Size(1039, 377)
        Me.TabRachunekKontrahenta.TabIndex = 1
        Me.TabRachunekKontrahenta.Text = "Rachunek kontrahenta"
        Me.TabRachunekKontrahenta.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.RbRachunekKontrahPole)
        Me.GroupBox5.Controls.Add(Me.RbRachunekKontrahBrak)
        Me.GroupBox5.Controls.Add(Me.NUpDnNrPolaRachunekKontrahWyplata)
        Me.GroupBox5.Controls.Add(Me.NUpDnNrPolaRachunekKontrahWplata)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1033, 371)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(38, 125)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(202, 17)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "przy wypłacie / uznaniu, w polu"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(38, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(213, 17)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "przy wpłacie / obciążeniu, w polu"
        '
        'RbRachunekKontrahPole
        '
        Me.RbRachunekKontrahPole.AutoSize = True
        Me.RbRachunekKontrahPole.Location = New System.Drawing.Point(18, 60)
        Me.RbRachunekKontrahPole.Name = "RbRachunekKontrahPole"
        Me.RbRachunekKontrahPole.Size = New System.Drawing.Size(293, 21)
        Me.RbRachunekKontrahPole.TabIndex = 43
        Me.RbRachunekKontrahPole.TabStop = True
        Me.RbRachunekKontrahPole.Text = "Numer rachunku kontrahenta znajduje się"
        Me.RbRachunekKontrahPole.UseVisualStyleBackColor = True
        '
        'RbRachunekKontrahBrak
        '
        Me.RbRachunekKontrahBrak.AutoSize = True
        Me.RbRachunekKontrahBrak.Location = New System.Drawing.Point(18, 19)
        Me.RbRachunekKontrahBrak.Name = "RbRachunekKontrahBrak"
        Me.RbRachunekKontrahBrak.Size = New System.Drawing.Size(340, 21)
        Me.RbRachunekKontrahBrak.TabIndex = 42
        Me.RbRachunekKontrahBrak.TabStop = True
        Me.RbRachunekKontrahBrak.Text = "W pliku nie ma informacji o rachunku kontrahenta"
        Me.RbRachunekKontrahBrak.UseVisualStyleBackColor = True
        '
        'NUpDnNrPolaRachunekKontrahWyplata
        '
        Me.NUpDnNrPolaRachunekKontrahWyplata.Location = New System.Drawing.Point(499, 123)
        Me.NUpDnNrPolaRachunekKontrahWyplata.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaRachunekKontrahWyplata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaRachunekKontrahWyplata.Name = "NUpDnNrPolaRachunekKontrahWyplata"
        Me.NUpDnNrPolaRachunekKontrahWyplata.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaRachunekKontrahWyplata.TabIndex = 30
        Me.NUpDnNrPolaRachunekKontrahWyplata.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUpDnNrPolaRachunekKontrahWplata
        '
        Me.NUpDnNrPolaRachunekKontrahWplata.Location = New System.Drawing.Point(499, 87)
        Me.NUpDnNrPolaRachunekKontrahWplata.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaRachunekKontrahWplata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaRachunekKontrahWplata.Name = "NUpDnNrPolaRachunekKontrahWplata"
        Me.NUpDnNrPolaRachunekKontrahWplata.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaRachunekKontrahWplata.TabIndex = 22
        Me.NUpDnNrPolaRachunekKontrahWplata.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TabNadawcaOdbiorca
        '
        Me.TabNadawcaOdbiorca.Controls.Add(Me.GroupBox8)
        Me.TabNadawcaOdbiorca.Location = New System.Drawing.Point(4, 25)
        Me.TabNadawcaOdbiorca.Name = "TabNadawcaOdbiorca"
        Me.TabNadawcaOdbiorca.Size = New System.Drawing.Size(1039, 377)
        Me.TabNadawcaOdbiorca.TabIndex = 8
        Me.TabNadawcaOdbiorca.Text = "Nadawca / Odbiorca"
        Me.TabNadawcaOdbiorca.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label18)
        Me.GroupBox8.Controls.Add(Me.NUpDnNrPolaKontrahInfo04Wyplata)
        Me.GroupBox8.Controls.Add(Me.NUpDnNrPolaKontrahInfo03Wyplata)
        Me.GroupBox8.Controls.Add(Me.NUpDnNrPolaKontrahInfo02Wyplata)
        Me.GroupBox8.Controls.Add(Me.NUpDnNrPolaKontrahInfo01Wyplata)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Controls.Add(Me.NUpDnNrPolaKontrahInfo04Wplata)
        Me.GroupBox8.Controls.Add(Me.ChkKontrahInfo04)
        Me.GroupBox8.Controls.Add(Me.NUpDnNrPolaKontrahInfo03Wplata)
        Me.GroupBox8.Controls.Add(Me.ChkKontrahInfo03)
        Me.GroupBox8.Controls.Add(Me.NUpDnNrPolaKontrahInfo02Wplata)
        Me.GroupBox8.Controls.Add(Me.ChkKontrahInfo02)
        Me.GroupBox8.Controls.Add(Me.NUpDnNrPolaKontrahInfo01Wplata)
        Me.GroupBox8.Controls.Add(Me.Label14)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(1039, 377)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(428, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 17)
        Me.Label18.TabIndex = 77
        Me.Label18.Text = "Wypłata"
        '
        'NUpDnNrPolaKontrahInfo04Wyplata
        '
        Me.NUpDnNrPolaKontrahInfo04Wyplata.Location = New System.Drawing.Point(439, 136)
        Me.NUpDnNrPolaKontrahInfo04Wyplata.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo04Wyplata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo04Wyplata.Name = "NUpDnNrPolaKontrahInfo04Wyplata"
        Me.NUpDnNrPolaKontrahInfo04Wyplata.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaKontrahInfo04Wyplata.TabIndex = 76
        Me.NUpDnNrPolaKontrahInfo04Wyplata.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUpDnNrPolaKontrahInfo03Wyplata
        '
        Me.NUpDnNrPolaKontrahInfo03Wyplata.Location = New System.Drawing.Point(439, 108)
        Me.NUpDnNrPolaKontrahInfo03Wyplata.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo03Wyplata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo03Wyplata.Name = "NUpDnNrPolaKontrahInfo03Wyplata"
        Me.NUpDnNrPolaKontrahInfo03Wyplata.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaKontrahInfo03Wyplata.TabIndex = 75
        Me.NUpDnNrPolaKontrahInfo03Wyplata.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUpDnNrPolaKontrahInfo02Wyplata
        '
        Me.NUpDnNrPolaKontrahInfo02Wyplata.Location = New System.Drawing.Point(439, 80)
        Me.NUpDnNrPolaKontrahInfo02Wyplata.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo02Wyplata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo02Wyplata.Name = "NUpDnNrPolaKontrahInfo02Wyplata"
        Me.NUpDnNrPolaKontrahInfo02Wyplata.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaKontrahInfo02Wyplata.TabIndex = 74
        Me.NUpDnNrPolaKontrahInfo02Wyplata.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUpDnNrPolaKontrahInfo01Wyplata
        '
        Me.NUpDnNrPolaKontrahInfo01Wyplata.Location = New System.Drawing.Point(439, 52)
        Me.NUpDnNrPolaKontrahInfo01Wyplata.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo01Wyplata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo01Wyplata.Name = "NUpDnNrPolaKontrahInfo01Wyplata"
        Me.NUpDnNrPolaKontrahInfo01Wyplata.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaKontrahInfo01Wyplata.TabIndex = 73
        Me.NUpDnNrPolaKontrahInfo01Wyplata.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(343, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 17)
        Me.Label21.TabIndex = 72
        Me.Label21.Text = "Wpłata"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(41, 53)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(52, 17)
        Me.Label19.TabIndex = 62
        Me.Label19.Text = "W polu"
        '
        'NUpDnNrPolaKontrahInfo04Wplata
        '
        Me.NUpDnNrPolaKontrahInfo04Wplata.Location = New System.Drawing.Point(354, 136)
        Me.NUpDnNrPolaKontrahInfo04Wplata.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo04Wplata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo04Wplata.Name = "NUpDnNrPolaKontrahInfo04Wplata"
        Me.NUpDnNrPolaKontrahInfo04Wplata.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaKontrahInfo04Wplata.TabIndex = 60
        Me.NUpDnNrPolaKontrahInfo04Wplata.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ChkKontrahInfo04
        '
        Me.ChkKontrahInfo04.AutoSize = True
        Me.ChkKontrahInfo04.Location = New System.Drawing.Point(44, 136)
        Me.ChkKontrahInfo04.Name = "ChkKontrahInfo04"
        Me.ChkKontrahInfo04.Size = New System.Drawing.Size(144, 21)
        Me.ChkKontrahInfo04.TabIndex = 59
        Me.ChkKontrahInfo04.Text = "Dodatkowo w polu"
        Me.ChkKontrahInfo04.UseVisualStyleBackColor = True
        '
        'NUpDnNrPolaKontrahInfo03Wplata
        '
        Me.NUpDnNrPolaKontrahInfo03Wplata.Location = New System.Drawing.Point(354, 108)
        Me.NUpDnNrPolaKontrahInfo03Wplata.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo03Wplata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo03Wplata.Name = "NUpDnNrPolaKontrahInfo03Wplata"
        Me.NUpDnNrPolaKontrahInfo03Wplata.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaKontrahInfo03Wplata.TabIndex = 58
        Me.NUpDnNrPolaKontrahInfo03Wplata.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ChkKontrahInfo03
        '
        Me.ChkKontrahInfo03.AutoSize = True
        Me.ChkKontrahInfo03.Location = New System.Drawing.Point(44, 108)
        Me.ChkKontrahInfo03.Name = "ChkKontrahInfo03"
        Me.ChkKontrahInfo03.Size = New System.Drawing.Size(144, 21)
        Me.ChkKontrahInfo03.TabIndex = 57
        Me.ChkKontrahInfo03.Text = "Dodatkowo w polu"
        Me.ChkKontrahInfo03.UseVisualStyleBackColor = True
        '
        'NUpDnNrPolaKontrahInfo02Wplata
        '
        Me.NUpDnNrPolaKontrahInfo02Wplata.Location = New System.Drawing.Point(354, 80)
        Me.NUpDnNrPolaKontrahInfo02Wplata.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo02Wplata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo02Wplata.Name = "NUpDnNrPolaKontrahInfo02Wplata"
        Me.NUpDnNrPolaKontrahInfo02Wplata.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaKontrahInfo02Wplata.TabIndex = 56
        Me.NUpDnNrPolaKontrahInfo02Wplata.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ChkKontrahInfo02
        '
        Me.ChkKontrahInfo02.AutoSize = True
        Me.ChkKontrahInfo02.Location = New System.Drawing.Point(44, 80)
        Me.ChkKontrahInfo02.Name = "ChkKontrahInfo02"
        Me.ChkKontrahInfo02.Size = New System.Drawing.Size(144, 21)
        Me.ChkKontrahInfo02.TabIndex = 55
        Me.ChkKontrahInfo02.Text = "Dodatkowo w polu"
        Me.ChkKontrahInfo02.UseVisualStyleBackColor = True
        '
        'NUpDnNrPolaKontrahInfo01Wplata
        '
        Me.NUpDnNrPolaKontrahInfo01Wplata.Location = New System.Drawing.Point(354, 52)
        Me.NUpDnNrPolaKontrahInfo01Wplata.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo01Wplata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaKontrahInfo01Wplata.Name = "NUpDnNrPolaKontrahInfo01Wplata"
        Me.NUpDnNrPolaKontrahInfo01Wplata.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaKontrahInfo01Wplata.TabIndex = 54
        Me.NUpDnNrPolaKontrahInfo01Wplata.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(22, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(250, 17)
        Me.Label14.TabIndex = 53
        Me.Label14.Text = "Informacje o kontrahencie znajdują się"
        '
        'TabTrescOperacji
        '
        Me.TabTrescOperacji.Controls.Add(Me.GroupBox1)
        Me.TabTrescOperacji.Location = New System.Drawing.Point(4, 25)
        Me.TabTrescOperacji.Name = "TabTrescOperacji"
        Me.TabTrescOperacji.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrescOperacji.Size = New System.Drawing.Size(1039, 377)
        Me.TabTrescOperacji.TabIndex = 6
        Me.TabTrescOperacji.Text = "Treść operacji"
        Me.TabTrescOperacji.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkTrescDolaczKontrah)
        Me.GroupBox1.Controls.Add(Me.NUpDnNrPolaTresc04)
        Me.GroupBox1.Controls.Add(Me.ChkTresc04)
        Me.GroupBox1.Controls.Add(Me.NUpDnNrPolaTresc03)
        Me.GroupBox1.Controls.Add(Me.ChkTresc03)
        Me.GroupBox1.Controls.Add(Me.NUpDnNrPolaTresc02)
        Me.GroupBox1.Controls.Add(Me.ChkTresc02)
        Me.GroupBox1.Controls.Add(Me.NUpDnNrPolaTresc01)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1033, 371)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ChkTrescDolaczKontrah
        '
        Me.ChkTrescDolaczKontrah.AutoSize = True
        Me.ChkTrescDolaczKontrah.Location = New System.Drawing.Point(47, 185)
        Me.ChkTrescDolaczKontrah.Name = "ChkTrescDolaczKontrah"
        Me.ChkTrescDolaczKontrah.Size = New System.Drawing.Size(383, 21)
        Me.ChkTrescDolaczKontrah.TabIndex = 49
        Me.ChkTrescDolaczKontrah.Text = "Do treści operacji dołącz informacje o nadawcy/odbiorcy"
        Me.ChkTrescDolaczKontrah.UseVisualStyleBackColor = True
        '
        'NUpDnNrPolaTresc04
        '
        Me.NUpDnNrPolaTresc04.Location = New System.Drawing.Point(265, 125)
        Me.NUpDnNrPolaTresc04.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaTresc04.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaTresc04.Name = "NUpDnNrPolaTresc04"
        Me.NUpDnNrPolaTresc04.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaTresc04.TabIndex = 48
        Me.NUpDnNrPolaTresc04.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ChkTresc04
        '
        Me.ChkTresc04.AutoSize = True
        Me.ChkTresc04.Location = New System.Drawing.Point(47, 126)
        Me.ChkTresc04.Name = "ChkTresc04"
        Me.ChkTresc04.Size = New System.Drawing.Size(144, 21)
        Me.ChkTresc04.TabIndex = 47
        Me.ChkTresc04.Text = "Dodatkowo w polu"
        Me.ChkTresc04.UseVisualStyleBackColor = True
        '
        'NUpDnNrPolaTresc03
        '
        Me.NUpDnNrPolaTresc03.Location = New System.Drawing.Point(265, 93)
        Me.NUpDnNrPolaTresc03.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaTresc03.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaTresc03.Name = "NUpDnNrPolaTresc03"
        Me.NUpDnNrPolaTresc03.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaTresc03.TabIndex = 46
        Me.NUpDnNrPolaTresc03.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ChkTresc03
        '
        Me.ChkTresc03.AutoSize = True
        Me.ChkTresc03.Location = New System.Drawing.Point(47, 94)
        Me.ChkTresc03.Name = "ChkTresc03"
        Me.ChkTresc03.Size = New System.Drawing.Size(144, 21)
        Me.ChkTresc03.TabIndex = 45
        Me.ChkTresc03.Text = "Dodatkowo w polu"
        Me.ChkTresc03.UseVisualStyleBackColor = True
        '
        'NUpDnNrPolaTresc02
        '
        Me.NUpDnNrPolaTresc02.Location = New System.Drawing.Point(265, 60)
        Me.NUpDnNrPolaTresc02.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaTresc02.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaTresc02.Name = "NUpDnNrPolaTresc02"
        Me.NUpDnNrPolaTresc02.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaTresc02.TabIndex = 44
        Me.NUpDnNrPolaTresc02.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ChkTresc02
        '
        Me.ChkTresc02.AutoSize = True
        Me.ChkTresc02.Location = New System.Drawing.Point(47, 61)
        Me.ChkTresc02.Name = "ChkTresc02"
        Me.ChkTresc02.Size = New System.Drawing.Size(144, 21)
        Me.ChkTresc02.TabIndex = 43
        Me.ChkTresc02.Text = "Dodatkowo w polu"
        Me.ChkTresc02.UseVisualStyleBackColor = True
        '
        'NUpDnNrPolaTresc01
        '
        Me.NUpDnNrPolaTresc01.Location = New System.Drawing.Point(265, 27)
        Me.NUpDnNrPolaTresc01.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaTresc01.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaTresc01.Name = "NUpDnNrPolaTresc01"
        Me.NUpDnNrPolaTresc01.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaTresc01.TabIndex = 42
        Me.NUpDnNrPolaTresc01.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(27, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(221, 17)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Treść operacji znajduje się w polu"
        '
        'TabRachunekWirtualny
        '
        Me.TabRachunekWirtualny.Controls.Add(Me.GroupBox6)
        Me.TabRachunekWirtualny.Location = New System.Drawing.Point(4, 25)
        Me.TabRachunekWirtualny.Name = "TabRachunekWirtualny"
        Me.TabRachunekWirtualny.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRachunekWirtualny.Size = New System.Drawing.Size(1039, 377)
        Me.TabRachunekWirtualny.TabIndex = 2
        Me.TabRachunekWirtualny.Text = "Rachunek wirtualny"
        Me.TabRachunekWirtualny.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.NUpDnRachunekWirtIloscZnakow)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.ChkRachunekWirtPoprzFraza)
        Me.GroupBox6.Controls.Add(Me.TxtRachunekWirtFraza)
        Me.GroupBox6.Controls.Add(Me.RbRachunekWirtBrak)
        Me.GroupBox6.Controls.Add(Me.RbRachunekWirtPole)
        Me.GroupBox6.Controls.Add(Me.NUpDnNrPolaRachunekWirt)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1033, 371)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        '
        'NUpDnRachunekWirtIloscZnakow
        '
        Me.NUpDnRachunekWirtIloscZnakow.Location = New System.Drawing.Point(377, 141)
        Me.NUpDnRachunekWirtIloscZnakow.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NUpDnRachunekWirtIloscZnakow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnRachunekWirtIloscZnakow.Name = "NUpDnRachunekWirtIloscZnakow"
        Me.NUpDnRachunekWirtIloscZnakow.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnRachunekWirtIloscZnakow.TabIndex = 44
        Me.NUpDnRachunekWirtIloscZnakow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(37, 143)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(226, 17)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "Ilość znaków rachunku wirtualnego"
        '
        'ChkRachunekWirtPoprzFraza
        '
        Me.ChkRachunekWirtPoprzFraza.AutoSize = True
        Me.ChkRachunekWirtPoprzFraza.Location = New System.Drawing.Point(40, 107)
        Me.ChkRachunekWirtPoprzFraza.Name = "ChkRachunekWirtPoprzFraza"
        Me.ChkRachunekWirtPoprzFraza.Size = New System.Drawing.Size(175, 21)
        Me.ChkRachunekWirtPoprzFraza.TabIndex = 42
        Me.ChkRachunekWirtPoprzFraza.Text = "Poprzedzony jest frazą"
        Me.ChkRachunekWirtPoprzFraza.UseVisualStyleBackColor = True
        '
        'TxtRachunekWirtFraza
        '
        Me.TxtRachunekWirtFraza.Location = New System.Drawing.Point(221, 105)
        Me.TxtRachunekWirtFraza.Name = "TxtRachunekWirtFraza"
        Me.TxtRachunekWirtFraza.Size = New System.Drawing.Size(394, 22)
        Me.TxtRachunekWirtFraza.TabIndex = 41
        '
        'RbRachunekWirtBrak
        '
        Me.RbRachunekWirtBrak.AutoSize = True
        Me.RbRachunekWirtBrak.Location = New System.Drawing.Point(19, 21)
        Me.RbRachunekWirtBrak.Name = "RbRachunekWirtBrak"
        Me.RbRachunekWirtBrak.Size = New System.Drawing.Size(389, 21)
        Me.RbRachunekWirtBrak.TabIndex = 37
        Me.RbRachunekWirtBrak.TabStop = True
        Me.RbRachunekWirtBrak.Text = "W pliku nie ma informacji o wpłacie na rachunek wirtualny"
        Me.RbRachunekWirtBrak.UseVisualStyleBackColor = True
        '
        'RbRachunekWirtPole
        '
        Me.RbRachunekWirtPole.AutoSize = True
        Me.RbRachunekWirtPole.Location = New System.Drawing.Point(19, 69)
        Me.RbRachunekWirtPole.Name = "RbRachunekWirtPole"
        Me.RbRachunekWirtPole.Size = New System.Drawing.Size(333, 21)
        Me.RbRachunekWirtPole.TabIndex = 34
        Me.RbRachunekWirtPole.TabStop = True
        Me.RbRachunekWirtPole.Text = "Numer rachunku wirtualnego znajduje się w polu"
        Me.RbRachunekWirtPole.UseVisualStyleBackColor = True
        '
        'NUpDnNrPolaRachunekWirt
        '
        Me.NUpDnNrPolaRachunekWirt.Location = New System.Drawing.Point(377, 69)
        Me.NUpDnNrPolaRachunekWirt.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaRachunekWirt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaRachunekWirt.Name = "NUpDnNrPolaRachunekWirt"
        Me.NUpDnNrPolaRachunekWirt.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaRachunekWirt.TabIndex = 33
        Me.NUpDnNrPolaRachunekWirt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TabKosztyPrzychody
        '
        Me.TabKosztyPrzychody.Controls.Add(Me.GroupBox9)
        Me.TabKosztyPrzychody.Location = New System.Drawing.Point(4, 25)
        Me.TabKosztyPrzychody.Name = "TabKosztyPrzychody"
        Me.TabKosztyPrzychody.Size = New System.Drawing.Size(1039, 377)
        Me.TabKosztyPrzychody.TabIndex = 9
        Me.TabKosztyPrzychody.Text = "Koszty / przychody"
        Me.TabKosztyPrzychody.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label23)
        Me.GroupBox9.Controls.Add(Me.TxtPrzychodyKody)
        Me.GroupBox9.Controls.Add(Me.Label20)
        Me.GroupBox9.Controls.Add(Me.TxtKosztyKody)
        Me.GroupBox9.Controls.Add(Me.RbKosztyPrzychodyBrak)
        Me.GroupBox9.Controls.Add(Me.RbKosztyPrzychodyPole)
        Me.GroupBox9.Controls.Add(Me.NUpDnNrPolaKosztyPrzychody)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox9.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(1039, 377)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(43, 181)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(347, 17)
        Me.Label23.TabIndex = 52
        Me.Label23.Text = "Frazy identyfikujące przychody oddzielone średnikiem"
        '
        'TxtPrzychodyKody
        '
        Me.TxtPrzychodyKody.Location = New System.Drawing.Point(46, 206)
        Me.TxtPrzychodyKody.Name = "TxtPrzychodyKody"
        Me.TxtPrzychodyKody.Size = New System.Drawing.Size(963, 22)
        Me.TxtPrzychodyKody.TabIndex = 51
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(43, 110)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(322, 17)
        Me.Label20.TabIndex = 50
        Me.Label20.Text = "Frazy identyfikujące koszty oddzielone średnikiem"
        '
        'TxtKosztyKody
        '
        Me.TxtKosztyKody.Location = New System.Drawing.Point(46, 135)
        Me.TxtKosztyKody.Name = "TxtKosztyKody"
        Me.TxtKosztyKody.Size = New System.Drawing.Size(963, 22)
        Me.TxtKosztyKody.TabIndex = 48
        '
        'RbKosztyPrzychodyBrak
        '
        Me.RbKosztyPrzychodyBrak.AutoSize = True
        Me.RbKosztyPrzychodyBrak.Location = New System.Drawing.Point(21, 23)
        Me.RbKosztyPrzychodyBrak.Name = "RbKosztyPrzychodyBrak"
        Me.RbKosztyPrzychodyBrak.Size = New System.Drawing.Size(533, 21)
        Me.RbKosztyPrzychodyBrak.TabIndex = 47
        Me.RbKosztyPrzychodyBrak.TabStop = True
        Me.RbKosztyPrzychodyBrak.Text = "W pliku nie ma lub nie da się zidentyfikować informacji o kosztach / przychodach"
        Me.RbKosztyPrzychodyBrak.UseVisualStyleBackColor = True
        '
        'RbKosztyPrzychodyPole
        '
        Me.RbKosztyPrzychodyPole.AutoSize = True
        Me.RbKosztyPrzychodyPole.Location = New System.Drawing.Point(21, 71)
        Me.RbKosztyPrzychodyPole.Name = "RbKosztyPrzychodyPole"
        Me.RbKosztyPrzychodyPole.Size = New System.Drawing.Size(530, 21)
        Me.RbKosztyPrzychodyPole.TabIndex = 46
        Me.RbKosztyPrzychodyPole.TabStop = True
        Me.RbKosztyPrzychodyPole.Text = "Informacja o tym, że operacja dotyczy kosztów / przychodów znajduje się w polu"
        Me.RbKosztyPrzychodyPole.UseVisualStyleBackColor = True
        '
        'NUpDnNrPolaKosztyPrzychody
        '
        Me.NUpDnNrPolaKosztyPrzychody.Location = New System.Drawing.Point(615, 71)
        Me.NUpDnNrPolaKosztyPrzychody.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUpDnNrPolaKosztyPrzychody.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpDnNrPolaKosztyPrzychody.Name = "NUpDnNrPolaKosztyPrzychody"
        Me.NUpDnNrPolaKosztyPrzychody.Size = New System.Drawing.Size(41, 22)
        Me.NUpDnNrPolaKosztyPrzychody.TabIndex = 45
        Me.NUpDnNrPolaKosztyPrzychody.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FrmFormatWbCsv
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(1047, 443)
        Me.Name = "FrmFormatWbCsv"
        Me.Text = "Format importu wyciągów bankowych"
        Me.PanelFill.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabOgolne.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabDataKwota.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.NUpDnNrPolaKwotaOperacji, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaDataOperacji, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabRodzajOperacji.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NUpDnNrPolaKodRodzajuOperacji, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabRachunekGlowny.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.NUpDnNrPolaRachunekGlNaglowek, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaRachunekGlWyplata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaRachunekGlWplata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabRachunekKontrahenta.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.NUpDnNrPolaRachunekKontrahWyplata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaRachunekKontrahWplata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNadawcaOdbiorca.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.NUpDnNrPolaKontrahInfo04Wyplata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaKontrahInfo03Wyplata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaKontrahInfo02Wyplata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaKontrahInfo01Wyplata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaKontrahInfo04Wplata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaKontrahInfo03Wplata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaKontrahInfo02Wplata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaKontrahInfo01Wplata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabTrescOperacji.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NUpDnNrPolaTresc04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaTresc03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaTresc02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaTresc01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabRachunekWirtualny.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.NUpDnRachunekWirtIloscZnakow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpDnNrPolaRachunekWirt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabKosztyPrzychody.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.NUpDnNrPolaKosztyPrzychody, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabOgolne As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabRachunekKontrahenta As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CboDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboLineEndType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CboCodePage As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabRachunekGlowny As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RbRachunekGlBrak As System.Windows.Forms.RadioButton
    Friend WithEvents RbRachunekGlZRachWirtualnego As System.Windows.Forms.RadioButton
    Friend WithEvents RbRachunekGlPole As System.Windows.Forms.RadioButton
    Friend WithEvents NUpDnNrPolaRachunekGlWplata As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents TabRachunekWirtualny As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TabRodzajOperacji As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RbTypRodzajuOperacjiMinus_Wplata_Plus_Wyplata As System.Windows.Forms.RadioButton
    Friend WithEvents RbTypRodzajuOperacjiMinus_Wyplata_Plus_Wplata As System.Windows.Forms.RadioButton
    Friend WithEvents TxtTypRodzajuOperacjiKodyWyplat As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtTypRodzajuOperacjiKodyWplat As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NUpDnNrPolaKodRodzajuOperacji As System.Windows.Forms.NumericUpDown
    Friend WithEvents RbTypRodzajuOperacjiKodWPolu As System.Windows.Forms.RadioButton
    Friend WithEvents ChkHeaderRow As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFooterRow As System.Windows.Forms.CheckBox
    Friend WithEvents NUpDnNrPolaRachunekKontrahWyplata As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUpDnNrPolaRachunekKontrahWplata As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabTrescOperacji As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NUpDnNrPolaTresc04 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkTresc04 As System.Windows.Forms.CheckBox
    Friend WithEvents NUpDnNrPolaTresc03 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkTresc03 As System.Windows.Forms.CheckBox
    Friend WithEvents NUpDnNrPolaTresc02 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkTresc02 As System.Windows.Forms.CheckBox
    Friend WithEvents NUpDnNrPolaTresc01 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RbRachunekWirtPole As System.Windows.Forms.RadioButton
    Friend WithEvents NUpDnNrPolaRachunekWirt As System.Windows.Forms.NumericUpDown
    Friend WithEvents RbRachunekWirtBrak As System.Windows.Forms.RadioButton
    Friend WithEvents NUpDnRachunekWirtIloscZnakow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ChkRachunekWirtPoprzFraza As System.Windows.Forms.CheckBox
    Friend WithEvents TxtRachunekWirtFraza As System.Windows.Forms.TextBox
    Friend WithEvents TxtSepField As System.Windows.Forms.TextBox
    Friend WithEvents TabDataKwota As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkKwotaWGroszach As System.Windows.Forms.CheckBox
    Friend WithEvents NUpDnNrPolaKwotaOperacji As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NUpDnNrPolaDataOperacji As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtSepDec As System.Windows.Forms.TextBox
    Friend WithEvents TxtSepMultiTextField As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NUpDnNrPolaRachunekGlWyplata As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUpDnNrPolaRachunekGlNaglowek As System.Windows.Forms.NumericUpDown
    Friend WithEvents RbRachunekGlWierszNaglowka As System.Windows.Forms.RadioButton
    Friend WithEvents RbRachunekKontrahBrak As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents RbRachunekKontrahPole As System.Windows.Forms.RadioButton
    Friend WithEvents TabNadawcaOdbiorca As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents NUpDnNrPolaKontrahInfo04Wyplata As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUpDnNrPolaKontrahInfo03Wyplata As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUpDnNrPolaKontrahInfo02Wyplata As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUpDnNrPolaKontrahInfo01Wyplata As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents NUpDnNrPolaKontrahInfo04Wplata As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkKontrahInfo04 As System.Windows.Forms.CheckBox
    Friend WithEvents NUpDnNrPolaKontrahInfo03Wplata As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkKontrahInfo03 As System.Windows.Forms.CheckBox
    Friend WithEvents NUpDnNrPolaKontrahInfo02Wplata As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkKontrahInfo02 As System.Windows.Forms.CheckBox
    Friend WithEvents NUpDnNrPolaKontrahInfo01Wplata As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TabKosztyPrzychody As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtKosztyKody As System.Windows.Forms.TextBox
    Friend WithEvents RbKosztyPrzychodyBrak As System.Windows.Forms.RadioButton
    Friend WithEvents RbKosztyPrzychodyPole As System.Windows.Forms.RadioButton
    Friend WithEvents NUpDnNrPolaKosztyPrzychody As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtPrzychodyKody As System.Windows.Forms.TextBox
    Friend WithEvents ChkTrescDolaczKontrah As System.Windows.Forms.CheckBox
    Friend WithEvents RbTypRodzajuOperacjiPolozenieRachGl As System.Windows.Forms.RadioButton
End Class
