<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPoleEkspPP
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
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboTypPola = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.NumMaxDlugosc = New System.Windows.Forms.NumericUpDown()
        Me.NumMinDlugosc = New System.Windows.Forms.NumericUpDown()
        Me.NumDlugoscPodpola = New System.Windows.Forms.NumericUpDown()
        Me.NumIloscPodpol = New System.Windows.Forms.NumericUpDown()
        Me.CboFormatString = New System.Windows.Forms.ComboBox()
        Me.CboSeperatorDziesietny = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtSeparatorPodpol = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtStalaWartosc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboTypWartosci = New System.Windows.Forms.ComboBox()
        Me.LblTxtStalaFormulaPrzelewZwykly = New System.Windows.Forms.Label()
        Me.LblTxtStalaFormulaPlatnoscPodzielona = New System.Windows.Forms.Label()
        Me.TxtStalaFormulaPrzelewZwykly = New System.Windows.Forms.TextBox()
        Me.TxtStalaFormulaPlatnoscPodzielona = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumMaxDlugosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumMinDlugosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumDlugoscPodpola, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumIloscPodpol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(439, 637)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GroupBox1)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(439, 153)
        Me.PnlTop.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CboTypPola)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtNazwa)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(439, 153)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Typ pola"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Typ pola"
        '
        'CboTypPola
        '
        Me.CboTypPola.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypPola.FormattingEnabled = True
        Me.CboTypPola.Location = New System.Drawing.Point(12, 102)
        Me.CboTypPola.Name = "CboTypPola"
        Me.CboTypPola.Size = New System.Drawing.Size(410, 24)
        Me.CboTypPola.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 52)
        Me.TxtNazwa.MaxLength = 150
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(410, 22)
        Me.TxtNazwa.TabIndex = 0
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GroupBox2)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 153)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(439, 484)
        Me.PnlFill.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtStalaFormulaPlatnoscPodzielona)
        Me.GroupBox2.Controls.Add(Me.LblTxtStalaFormulaPlatnoscPodzielona)
        Me.GroupBox2.Controls.Add(Me.TxtStalaFormulaPrzelewZwykly)
        Me.GroupBox2.Controls.Add(Me.LblTxtStalaFormulaPrzelewZwykly)
        Me.GroupBox2.Controls.Add(Me.NumMaxDlugosc)
        Me.GroupBox2.Controls.Add(Me.NumMinDlugosc)
        Me.GroupBox2.Controls.Add(Me.NumDlugoscPodpola)
        Me.GroupBox2.Controls.Add(Me.NumIloscPodpol)
        Me.GroupBox2.Controls.Add(Me.CboFormatString)
        Me.GroupBox2.Controls.Add(Me.CboSeperatorDziesietny)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TxtSeparatorPodpol)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TxtStalaWartosc)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.CboTypWartosci)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(439, 484)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Szczegóły"
        '
        'NumMaxDlugosc
        '
        Me.NumMaxDlugosc.Location = New System.Drawing.Point(365, 314)
        Me.NumMaxDlugosc.Maximum = New Decimal(New Integer() {140, 0, 0, 0})
        Me.NumMaxDlugosc.Name = "NumMaxDlugosc"
        Me.NumMaxDlugosc.Size = New System.Drawing.Size(57, 22)
        Me.NumMaxDlugosc.TabIndex = 10
        '
        'NumMinDlugosc
        '
        Me.NumMinDlugosc.Location = New System.Drawing.Point(154, 314)
        Me.NumMinDlugosc.Maximum = New Decimal(New Integer() {140, 0, 0, 0})
        Me.NumMinDlugosc.Name = "NumMinDlugosc"
        Me.NumMinDlugosc.Size = New System.Drawing.Size(57, 22)
        Me.NumMinDlugosc.TabIndex = 9
        '
        'NumDlugoscPodpola
        '
        Me.NumDlugoscPodpola.Location = New System.Drawing.Point(362, 144)
        Me.NumDlugoscPodpola.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumDlugoscPodpola.Name = "NumDlugoscPodpola"
        Me.NumDlugoscPodpola.Size = New System.Drawing.Size(60, 22)
        Me.NumDlugoscPodpola.TabIndex = 5
        Me.NumDlugoscPodpola.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'NumIloscPodpol
        '
        Me.NumIloscPodpol.Location = New System.Drawing.Point(154, 144)
        Me.NumIloscPodpol.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumIloscPodpol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumIloscPodpol.Name = "NumIloscPodpol"
        Me.NumIloscPodpol.Size = New System.Drawing.Size(57, 22)
        Me.NumIloscPodpol.TabIndex = 4
        Me.NumIloscPodpol.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'CboFormatString
        '
        Me.CboFormatString.FormattingEnabled = True
        Me.CboFormatString.Items.AddRange(New Object() {"", "yyyyMMdd", "yyyy-MM-dd", "0", "0.00"})
        Me.CboFormatString.Location = New System.Drawing.Point(154, 271)
        Me.CboFormatString.MaxLength = 20
        Me.CboFormatString.Name = "CboFormatString"
        Me.CboFormatString.Size = New System.Drawing.Size(268, 24)
        Me.CboFormatString.TabIndex = 8
        '
        'CboSeperatorDziesietny
        '
        Me.CboSeperatorDziesietny.FormattingEnabled = True
        Me.CboSeperatorDziesietny.Items.AddRange(New Object() {"", ",", "."})
        Me.CboSeperatorDziesietny.Location = New System.Drawing.Point(154, 229)
        Me.CboSeperatorDziesietny.MaxLength = 1
        Me.CboSeperatorDziesietny.Name = "CboSeperatorDziesietny"
        Me.CboSeperatorDziesietny.Size = New System.Drawing.Size(83, 24)
        Me.CboSeperatorDziesietny.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(220, 316)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(129, 17)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Maks. długość pola"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 319)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 17)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Min. długość pola"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 274)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 17)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Ciąg formatujący"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 232)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(138, 17)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Separator dziesiętny"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 190)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(118, 17)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Separator podpól"
        '
        'TxtSeparatorPodpol
        '
        Me.TxtSeparatorPodpol.Location = New System.Drawing.Point(154, 187)
        Me.TxtSeparatorPodpol.MaxLength = 1
        Me.TxtSeparatorPodpol.Name = "TxtSeparatorPodpol"
        Me.TxtSeparatorPodpol.Size = New System.Drawing.Size(83, 22)
        Me.TxtSeparatorPodpol.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(242, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 17)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Długość podpola"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 17)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Ilość podpól"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Stała wartość pola"
        '
        'TxtStalaWartosc
        '
        Me.TxtStalaWartosc.Location = New System.Drawing.Point(154, 101)
        Me.TxtStalaWartosc.MaxLength = 100
        Me.TxtStalaWartosc.Name = "TxtStalaWartosc"
        Me.TxtStalaWartosc.Size = New System.Drawing.Size(268, 22)
        Me.TxtStalaWartosc.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Rodzaj wartości"
        '
        'CboTypWartosci
        '
        Me.CboTypWartosci.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypWartosci.FormattingEnabled = True
        Me.CboTypWartosci.Location = New System.Drawing.Point(12, 50)
        Me.CboTypWartosci.Name = "CboTypWartosci"
        Me.CboTypWartosci.Size = New System.Drawing.Size(410, 24)
        Me.CboTypWartosci.TabIndex = 2
        '
        'LblTxtStalaFormulaPrzelewZwykly
        '
        Me.LblTxtStalaFormulaPrzelewZwykly.AutoSize = True
        Me.LblTxtStalaFormulaPrzelewZwykly.Location = New System.Drawing.Point(9, 361)
        Me.LblTxtStalaFormulaPrzelewZwykly.Name = "LblTxtStalaFormulaPrzelewZwykly"
        Me.LblTxtStalaFormulaPrzelewZwykly.Size = New System.Drawing.Size(208, 17)
        Me.LblTxtStalaFormulaPrzelewZwykly.TabIndex = 27
        Me.LblTxtStalaFormulaPrzelewZwykly.Text = "Stała / Formuła - przelew zwykły"
        '
        'LblTxtStalaFormulaPlatnoscPodzielona
        '
        Me.LblTxtStalaFormulaPlatnoscPodzielona.AutoSize = True
        Me.LblTxtStalaFormulaPlatnoscPodzielona.Location = New System.Drawing.Point(12, 420)
        Me.LblTxtStalaFormulaPlatnoscPodzielona.Name = "LblTxtStalaFormulaPlatnoscPodzielona"
        Me.LblTxtStalaFormulaPlatnoscPodzielona.Size = New System.Drawing.Size(242, 17)
        Me.LblTxtStalaFormulaPlatnoscPodzielona.TabIndex = 29
        Me.LblTxtStalaFormulaPlatnoscPodzielona.Text = "Stała / Formuła - płatność podzielona"
        '
        'TxtStalaFormulaPrzelewZwykly
        '
        Me.TxtStalaFormulaPrzelewZwykly.Location = New System.Drawing.Point(12, 381)
        Me.TxtStalaFormulaPrzelewZwykly.MaxLength = 300
        Me.TxtStalaFormulaPrzelewZwykly.Name = "TxtStalaFormulaPrzelewZwykly"
        Me.TxtStalaFormulaPrzelewZwykly.Size = New System.Drawing.Size(410, 22)
        Me.TxtStalaFormulaPrzelewZwykly.TabIndex = 28
        '
        'TxtStalaFormulaPlatnoscPodzielona
        '
        Me.TxtStalaFormulaPlatnoscPodzielona.Location = New System.Drawing.Point(12, 440)
        Me.TxtStalaFormulaPlatnoscPodzielona.MaxLength = 300
        Me.TxtStalaFormulaPlatnoscPodzielona.Name = "TxtStalaFormulaPlatnoscPodzielona"
        Me.TxtStalaFormulaPlatnoscPodzielona.Size = New System.Drawing.Size(410, 22)
        Me.TxtStalaFormulaPlatnoscPodzielona.TabIndex = 30
        '
        'frmPoleEkspPP
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(439, 674)
        Me.Name = "frmPoleEkspPP"
        Me.Text = "Pole formatu eksportu poleceń przelewu"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumMaxDlugosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumMinDlugosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumDlugoscPodpola, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumIloscPodpol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlFill As Panel
    Friend WithEvents PnlTop As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CboTypPola As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CboTypWartosci As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtStalaWartosc As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtSeparatorPodpol As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents CboFormatString As ComboBox
    Friend WithEvents CboSeperatorDziesietny As ComboBox
    Friend WithEvents NumMaxDlugosc As NumericUpDown
    Friend WithEvents NumMinDlugosc As NumericUpDown
    Friend WithEvents NumDlugoscPodpola As NumericUpDown
    Friend WithEvents NumIloscPodpol As NumericUpDown
    Friend WithEvents LblTxtStalaFormulaPrzelewZwykly As Label
    Friend WithEvents LblTxtStalaFormulaPlatnoscPodzielona As Label
    Friend WithEvents TxtStalaFormulaPrzelewZwykly As TextBox
    Friend WithEvents TxtStalaFormulaPlatnoscPodzielona As TextBox
End Class
