<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmNewPozycjaSlownikaKsef
    Inherits torlerel.frmBaseDbItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        GroupBox1 = New Windows.Forms.GroupBox()
        Label8 = New Windows.Forms.Label()
        TxtNrRachunkuBankowego = New Windows.Forms.TextBox()
        Label7 = New Windows.Forms.Label()
        CboKraj = New Windows.Forms.ComboBox()
        Label6 = New Windows.Forms.Label()
        TxtPoczta = New Windows.Forms.TextBox()
        Label5 = New Windows.Forms.Label()
        TxtMiejscowosc = New Windows.Forms.TextBox()
        Label4 = New Windows.Forms.Label()
        TxtUlica = New Windows.Forms.TextBox()
        Label3 = New Windows.Forms.Label()
        TxtNazwa = New Windows.Forms.TextBox()
        Label2 = New Windows.Forms.Label()
        CboSlownik = New Windows.Forms.ComboBox()
        TxtNip = New Windows.Forms.TextBox()
        Label1 = New Windows.Forms.Label()
        TxtDaneKontrahentaKsef = New Windows.Forms.TextBox()
        Label9 = New Windows.Forms.Label()
        PanelFill.SuspendLayout()
        GroupBox1.SuspendLayout()
        SuspendLayout()
        ' 
        ' PanelFill
        ' 
        PanelFill.Controls.Add(GroupBox1)
        PanelFill.Size = New Drawing.Size(796, 420)
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(Label9)
        GroupBox1.Controls.Add(TxtDaneKontrahentaKsef)
        GroupBox1.Controls.Add(Label8)
        GroupBox1.Controls.Add(TxtNrRachunkuBankowego)
        GroupBox1.Controls.Add(Label7)
        GroupBox1.Controls.Add(CboKraj)
        GroupBox1.Controls.Add(Label6)
        GroupBox1.Controls.Add(TxtPoczta)
        GroupBox1.Controls.Add(Label5)
        GroupBox1.Controls.Add(TxtMiejscowosc)
        GroupBox1.Controls.Add(Label4)
        GroupBox1.Controls.Add(TxtUlica)
        GroupBox1.Controls.Add(Label3)
        GroupBox1.Controls.Add(TxtNazwa)
        GroupBox1.Controls.Add(Label2)
        GroupBox1.Controls.Add(CboSlownik)
        GroupBox1.Controls.Add(TxtNip)
        GroupBox1.Controls.Add(Label1)
        GroupBox1.Dock = Windows.Forms.DockStyle.Fill
        GroupBox1.Location = New Drawing.Point(0, 0)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Drawing.Size(796, 420)
        GroupBox1.TabIndex = 3
        GroupBox1.TabStop = False
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Location = New Drawing.Point(12, 350)
        Label8.Name = "Label8"
        Label8.Size = New Drawing.Size(166, 15)
        Label8.TabIndex = 15
        Label8.Text = "Numer rachunku bankowego"
        ' 
        ' TxtNrRachunkuBankowego
        ' 
        TxtNrRachunkuBankowego.Location = New Drawing.Point(12, 370)
        TxtNrRachunkuBankowego.MaxLength = 250
        TxtNrRachunkuBankowego.Name = "TxtNrRachunkuBankowego"
        TxtNrRachunkuBankowego.Size = New Drawing.Size(302, 20)
        TxtNrRachunkuBankowego.TabIndex = 14
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Location = New Drawing.Point(588, 23)
        Label7.Name = "Label7"
        Label7.Size = New Drawing.Size(29, 15)
        Label7.TabIndex = 13
        Label7.Text = "Kraj"
        ' 
        ' CboKraj
        ' 
        CboKraj.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
        CboKraj.FormattingEnabled = True
        CboKraj.Location = New Drawing.Point(588, 42)
        CboKraj.Name = "CboKraj"
        CboKraj.Size = New Drawing.Size(196, 24)
        CboKraj.TabIndex = 12
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Location = New Drawing.Point(9, 218)
        Label6.Name = "Label6"
        Label6.Size = New Drawing.Size(78, 15)
        Label6.TabIndex = 11
        Label6.Text = "Miejscowość"
        ' 
        ' TxtPoczta
        ' 
        TxtPoczta.Location = New Drawing.Point(12, 304)
        TxtPoczta.MaxLength = 250
        TxtPoczta.Name = "TxtPoczta"
        TxtPoczta.Size = New Drawing.Size(302, 20)
        TxtPoczta.TabIndex = 10
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Drawing.Point(12, 284)
        Label5.Name = "Label5"
        Label5.Size = New Drawing.Size(127, 15)
        Label5.TabIndex = 9
        Label5.Text = "Kod pocztowy i poczta"
        ' 
        ' TxtMiejscowosc
        ' 
        TxtMiejscowosc.Location = New Drawing.Point(12, 238)
        TxtMiejscowosc.MaxLength = 250
        TxtMiejscowosc.Name = "TxtMiejscowosc"
        TxtMiejscowosc.Size = New Drawing.Size(302, 20)
        TxtMiejscowosc.TabIndex = 8
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Location = New Drawing.Point(12, 155)
        Label4.Name = "Label4"
        Label4.Size = New Drawing.Size(77, 15)
        Label4.TabIndex = 7
        Label4.Text = "Ulica, numer"
        ' 
        ' TxtUlica
        ' 
        TxtUlica.Location = New Drawing.Point(12, 175)
        TxtUlica.MaxLength = 250
        TxtUlica.Name = "TxtUlica"
        TxtUlica.Size = New Drawing.Size(302, 20)
        TxtUlica.TabIndex = 6
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Drawing.Point(12, 90)
        Label3.Name = "Label3"
        Label3.Size = New Drawing.Size(45, 15)
        Label3.TabIndex = 5
        Label3.Text = "Nazwa"
        ' 
        ' TxtNazwa
        ' 
        TxtNazwa.Location = New Drawing.Point(12, 110)
        TxtNazwa.MaxLength = 250
        TxtNazwa.Name = "TxtNazwa"
        TxtNazwa.Size = New Drawing.Size(772, 20)
        TxtNazwa.TabIndex = 4
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Drawing.Point(12, 22)
        Label2.Name = "Label2"
        Label2.Size = New Drawing.Size(50, 15)
        Label2.TabIndex = 3
        Label2.Text = "Słownik"
        ' 
        ' CboSlownik
        ' 
        CboSlownik.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
        CboSlownik.FormattingEnabled = True
        CboSlownik.Location = New Drawing.Point(12, 42)
        CboSlownik.Name = "CboSlownik"
        CboSlownik.Size = New Drawing.Size(302, 24)
        CboSlownik.TabIndex = 2
        ' 
        ' TxtNip
        ' 
        TxtNip.Enabled = False
        TxtNip.Location = New Drawing.Point(338, 44)
        TxtNip.MaxLength = 10
        TxtNip.Name = "TxtNip"
        TxtNip.Size = New Drawing.Size(227, 20)
        TxtNip.TabIndex = 1
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Drawing.Point(335, 22)
        Label1.Name = "Label1"
        Label1.Size = New Drawing.Size(26, 15)
        Label1.TabIndex = 0
        Label1.Text = "Nip"
        ' 
        ' TxtDaneKontrahentaKsef
        ' 
        TxtDaneKontrahentaKsef.AcceptsReturn = True
        TxtDaneKontrahentaKsef.Location = New Drawing.Point(338, 175)
        TxtDaneKontrahentaKsef.Multiline = True
        TxtDaneKontrahentaKsef.Name = "TxtDaneKontrahentaKsef"
        TxtDaneKontrahentaKsef.Size = New Drawing.Size(446, 215)
        TxtDaneKontrahentaKsef.TabIndex = 16
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.Location = New Drawing.Point(335, 155)
        Label9.Name = "Label9"
        Label9.Size = New Drawing.Size(215, 15)
        Label9.TabIndex = 17
        Label9.Text = "Dane kontrahenta w dokumencie Ksef"
        ' 
        ' FrmNewPozycjaSlownikaKsef
        ' 
        Buttons = "OK;CLOSE"
        ClientSize = New Drawing.Size(796, 457)
        Name = "FrmNewPozycjaSlownikaKsef"
        Text = "Kontrahent"
        PanelFill.ResumeLayout(False)
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtNrRachunkuBankowego As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CboKraj As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtPoczta As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtMiejscowosc As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtUlica As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CboSlownik As System.Windows.Forms.ComboBox
    Friend WithEvents TxtNip As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtDaneKontrahentaKsef As Windows.Forms.TextBox
    Friend WithEvents Label9 As Windows.Forms.Label
End Class
