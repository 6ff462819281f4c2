<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmSkladnikRozliczeniaObInfEnCieplna
    Inherits torlerel.frmBaseItem

    'Wymagane przez Formularze systemu Windows
    Private components As System.ComponentModel.IContainer

    'Uwaga: poniższa procedura jest wymagana przez Formularze systemu Windows
    'Możesz to modyfikować, używając Formularze systemu Windows.  
    'Nie należy modyfikować za pomocą Edytora kodu.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Formularze systemu Windows
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblObInfEnCieplnaIloscObliczeniowaJm = New System.Windows.Forms.Label()
        Me.TxtObInfEnCieplnaIloscObliczeniowa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblObInfEnCieplnaIloscNaM2Jm = New System.Windows.Forms.Label()
        Me.LblObInfEnCieplnaIloscOdczytJm = New System.Windows.Forms.Label()
        Me.TxtObInfEnCieplnaWrKosztM2 = New System.Windows.Forms.TextBox()
        Me.TxtObInfEnCieplnaWspolczynniki = New System.Windows.Forms.TextBox()
        Me.TxtObInfEnCieplnaWrZakupZm = New System.Windows.Forms.TextBox()
        Me.TxtObInfEnCieplnaWrZakupSt = New System.Windows.Forms.TextBox()
        Me.TxtObInfEnCieplnaWrKoszt = New System.Windows.Forms.TextBox()
        Me.TxtObInfEnCieplnaIloscNaM2 = New System.Windows.Forms.TextBox()
        Me.TxtObInfEnCieplnaPowierzchnia = New System.Windows.Forms.TextBox()
        Me.TxtObInfEnCieplnaIloscOdczyt = New System.Windows.Forms.TextBox()
        Me.CboObInfEnCieplnaIloscDostJm = New System.Windows.Forms.ComboBox()
        Me.LblObInfEnCieplnaWrWrKosztM2 = New System.Windows.Forms.Label()
        Me.LblObInfEnCieplnaWspolczynniki = New System.Windows.Forms.Label()
        Me.LblObInfEnCieplnaWrWrZakupZm = New System.Windows.Forms.Label()
        Me.LblObInfEnCieplnaWrWrZakupSt = New System.Windows.Forms.Label()
        Me.LblObInfEnCieplnaWrWrKoszt = New System.Windows.Forms.Label()
        Me.LblObInfEnCieplnaIloscNaM2 = New System.Windows.Forms.Label()
        Me.LblObInfEnCieplnaPowierzchnia = New System.Windows.Forms.Label()
        Me.LblObInfEnCieplnaIloscOdczyt = New System.Windows.Forms.Label()
        Me.TxtObInfEnCieplnaIloscDost = New System.Windows.Forms.TextBox()
        Me.LblObInfEnCieplnaIloscDost = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(796, 439)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.Label3)
        Me.GBox01.Controls.Add(Me.LblObInfEnCieplnaIloscObliczeniowaJm)
        Me.GBox01.Controls.Add(Me.TxtObInfEnCieplnaIloscObliczeniowa)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.LblObInfEnCieplnaIloscNaM2Jm)
        Me.GBox01.Controls.Add(Me.LblObInfEnCieplnaIloscOdczytJm)
        Me.GBox01.Controls.Add(Me.TxtObInfEnCieplnaWrKosztM2)
        Me.GBox01.Controls.Add(Me.TxtObInfEnCieplnaWspolczynniki)
        Me.GBox01.Controls.Add(Me.TxtObInfEnCieplnaWrZakupZm)
        Me.GBox01.Controls.Add(Me.TxtObInfEnCieplnaWrZakupSt)
        Me.GBox01.Controls.Add(Me.TxtObInfEnCieplnaWrKoszt)
        Me.GBox01.Controls.Add(Me.TxtObInfEnCieplnaIloscNaM2)
        Me.GBox01.Controls.Add(Me.TxtObInfEnCieplnaPowierzchnia)
        Me.GBox01.Controls.Add(Me.TxtObInfEnCieplnaIloscOdczyt)
        Me.GBox01.Controls.Add(Me.CboObInfEnCieplnaIloscDostJm)
        Me.GBox01.Controls.Add(Me.LblObInfEnCieplnaWrWrKosztM2)
        Me.GBox01.Controls.Add(Me.LblObInfEnCieplnaWspolczynniki)
        Me.GBox01.Controls.Add(Me.LblObInfEnCieplnaWrWrZakupZm)
        Me.GBox01.Controls.Add(Me.LblObInfEnCieplnaWrWrZakupSt)
        Me.GBox01.Controls.Add(Me.LblObInfEnCieplnaWrWrKoszt)
        Me.GBox01.Controls.Add(Me.LblObInfEnCieplnaIloscNaM2)
        Me.GBox01.Controls.Add(Me.LblObInfEnCieplnaPowierzchnia)
        Me.GBox01.Controls.Add(Me.LblObInfEnCieplnaIloscOdczyt)
        Me.GBox01.Controls.Add(Me.TxtObInfEnCieplnaIloscDost)
        Me.GBox01.Controls.Add(Me.LblObInfEnCieplnaIloscDost)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(796, 439)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(685, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 17)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "m2"
        '
        'LblObInfEnCieplnaIloscObliczeniowaJm
        '
        Me.LblObInfEnCieplnaIloscObliczeniowaJm.AutoSize = True
        Me.LblObInfEnCieplnaIloscObliczeniowaJm.Location = New System.Drawing.Point(685, 59)
        Me.LblObInfEnCieplnaIloscObliczeniowaJm.Name = "LblObInfEnCieplnaIloscObliczeniowaJm"
        Me.LblObInfEnCieplnaIloscObliczeniowaJm.Size = New System.Drawing.Size(51, 17)
        Me.LblObInfEnCieplnaIloscObliczeniowaJm.TabIndex = 23
        Me.LblObInfEnCieplnaIloscObliczeniowaJm.Text = "Label2"
        '
        'TxtObInfEnCieplnaIloscObliczeniowa
        '
        Me.TxtObInfEnCieplnaIloscObliczeniowa.Location = New System.Drawing.Point(552, 56)
        Me.TxtObInfEnCieplnaIloscObliczeniowa.MaxLength = 20
        Me.TxtObInfEnCieplnaIloscObliczeniowa.Name = "TxtObInfEnCieplnaIloscObliczeniowa"
        Me.TxtObInfEnCieplnaIloscObliczeniowa.Size = New System.Drawing.Size(127, 22)
        Me.TxtObInfEnCieplnaIloscObliczeniowa.TabIndex = 1
        Me.TxtObInfEnCieplnaIloscObliczeniowa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(440, 17)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Obliczeniowa ilość ciepła z uwzgl. temperatury dla strefy klimatycznej"
        '
        'LblObInfEnCieplnaIloscNaM2Jm
        '
        Me.LblObInfEnCieplnaIloscNaM2Jm.AutoSize = True
        Me.LblObInfEnCieplnaIloscNaM2Jm.Location = New System.Drawing.Point(685, 141)
        Me.LblObInfEnCieplnaIloscNaM2Jm.Name = "LblObInfEnCieplnaIloscNaM2Jm"
        Me.LblObInfEnCieplnaIloscNaM2Jm.Size = New System.Drawing.Size(51, 17)
        Me.LblObInfEnCieplnaIloscNaM2Jm.TabIndex = 20
        Me.LblObInfEnCieplnaIloscNaM2Jm.Text = "Label2"
        '
        'LblObInfEnCieplnaIloscOdczytJm
        '
        Me.LblObInfEnCieplnaIloscOdczytJm.AutoSize = True
        Me.LblObInfEnCieplnaIloscOdczytJm.Location = New System.Drawing.Point(685, 393)
        Me.LblObInfEnCieplnaIloscOdczytJm.Name = "LblObInfEnCieplnaIloscOdczytJm"
        Me.LblObInfEnCieplnaIloscOdczytJm.Size = New System.Drawing.Size(51, 17)
        Me.LblObInfEnCieplnaIloscOdczytJm.TabIndex = 19
        Me.LblObInfEnCieplnaIloscOdczytJm.Text = "Label1"
        '
        'TxtObInfEnCieplnaWrKosztM2
        '
        Me.TxtObInfEnCieplnaWrKosztM2.Enabled = False
        Me.TxtObInfEnCieplnaWrKosztM2.Location = New System.Drawing.Point(552, 348)
        Me.TxtObInfEnCieplnaWrKosztM2.MaxLength = 20
        Me.TxtObInfEnCieplnaWrKosztM2.Name = "TxtObInfEnCieplnaWrKosztM2"
        Me.TxtObInfEnCieplnaWrKosztM2.Size = New System.Drawing.Size(127, 22)
        Me.TxtObInfEnCieplnaWrKosztM2.TabIndex = 8
        Me.TxtObInfEnCieplnaWrKosztM2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtObInfEnCieplnaWspolczynniki
        '
        Me.TxtObInfEnCieplnaWspolczynniki.Enabled = False
        Me.TxtObInfEnCieplnaWspolczynniki.Location = New System.Drawing.Point(552, 307)
        Me.TxtObInfEnCieplnaWspolczynniki.MaxLength = 200
        Me.TxtObInfEnCieplnaWspolczynniki.Name = "TxtObInfEnCieplnaWspolczynniki"
        Me.TxtObInfEnCieplnaWspolczynniki.Size = New System.Drawing.Size(226, 22)
        Me.TxtObInfEnCieplnaWspolczynniki.TabIndex = 7
        '
        'TxtObInfEnCieplnaWrZakupZm
        '
        Me.TxtObInfEnCieplnaWrZakupZm.Location = New System.Drawing.Point(552, 265)
        Me.TxtObInfEnCieplnaWrZakupZm.MaxLength = 20
        Me.TxtObInfEnCieplnaWrZakupZm.Name = "TxtObInfEnCieplnaWrZakupZm"
        Me.TxtObInfEnCieplnaWrZakupZm.Size = New System.Drawing.Size(127, 22)
        Me.TxtObInfEnCieplnaWrZakupZm.TabIndex = 6
        Me.TxtObInfEnCieplnaWrZakupZm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtObInfEnCieplnaWrZakupSt
        '
        Me.TxtObInfEnCieplnaWrZakupSt.Location = New System.Drawing.Point(552, 223)
        Me.TxtObInfEnCieplnaWrZakupSt.MaxLength = 20
        Me.TxtObInfEnCieplnaWrZakupSt.Name = "TxtObInfEnCieplnaWrZakupSt"
        Me.TxtObInfEnCieplnaWrZakupSt.Size = New System.Drawing.Size(127, 22)
        Me.TxtObInfEnCieplnaWrZakupSt.TabIndex = 5
        Me.TxtObInfEnCieplnaWrZakupSt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtObInfEnCieplnaWrKoszt
        '
        Me.TxtObInfEnCieplnaWrKoszt.Enabled = False
        Me.TxtObInfEnCieplnaWrKoszt.Location = New System.Drawing.Point(552, 180)
        Me.TxtObInfEnCieplnaWrKoszt.MaxLength = 20
        Me.TxtObInfEnCieplnaWrKoszt.Name = "TxtObInfEnCieplnaWrKoszt"
        Me.TxtObInfEnCieplnaWrKoszt.Size = New System.Drawing.Size(127, 22)
        Me.TxtObInfEnCieplnaWrKoszt.TabIndex = 4
        Me.TxtObInfEnCieplnaWrKoszt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtObInfEnCieplnaIloscNaM2
        '
        Me.TxtObInfEnCieplnaIloscNaM2.Enabled = False
        Me.TxtObInfEnCieplnaIloscNaM2.Location = New System.Drawing.Point(552, 138)
        Me.TxtObInfEnCieplnaIloscNaM2.MaxLength = 20
        Me.TxtObInfEnCieplnaIloscNaM2.Name = "TxtObInfEnCieplnaIloscNaM2"
        Me.TxtObInfEnCieplnaIloscNaM2.Size = New System.Drawing.Size(127, 22)
        Me.TxtObInfEnCieplnaIloscNaM2.TabIndex = 3
        Me.TxtObInfEnCieplnaIloscNaM2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtObInfEnCieplnaPowierzchnia
        '
        Me.TxtObInfEnCieplnaPowierzchnia.Enabled = False
        Me.TxtObInfEnCieplnaPowierzchnia.Location = New System.Drawing.Point(552, 15)
        Me.TxtObInfEnCieplnaPowierzchnia.MaxLength = 20
        Me.TxtObInfEnCieplnaPowierzchnia.Name = "TxtObInfEnCieplnaPowierzchnia"
        Me.TxtObInfEnCieplnaPowierzchnia.Size = New System.Drawing.Size(127, 22)
        Me.TxtObInfEnCieplnaPowierzchnia.TabIndex = 0
        Me.TxtObInfEnCieplnaPowierzchnia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtObInfEnCieplnaIloscOdczyt
        '
        Me.TxtObInfEnCieplnaIloscOdczyt.Enabled = False
        Me.TxtObInfEnCieplnaIloscOdczyt.Location = New System.Drawing.Point(552, 390)
        Me.TxtObInfEnCieplnaIloscOdczyt.MaxLength = 20
        Me.TxtObInfEnCieplnaIloscOdczyt.Name = "TxtObInfEnCieplnaIloscOdczyt"
        Me.TxtObInfEnCieplnaIloscOdczyt.Size = New System.Drawing.Size(127, 22)
        Me.TxtObInfEnCieplnaIloscOdczyt.TabIndex = 9
        Me.TxtObInfEnCieplnaIloscOdczyt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboObInfEnCieplnaIloscDostJm
        '
        Me.CboObInfEnCieplnaIloscDostJm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboObInfEnCieplnaIloscDostJm.Location = New System.Drawing.Point(685, 97)
        Me.CboObInfEnCieplnaIloscDostJm.Name = "CboObInfEnCieplnaIloscDostJm"
        Me.CboObInfEnCieplnaIloscDostJm.Size = New System.Drawing.Size(93, 24)
        Me.CboObInfEnCieplnaIloscDostJm.TabIndex = 10
        Me.CboObInfEnCieplnaIloscDostJm.Tag = ""
        '
        'LblObInfEnCieplnaWrWrKosztM2
        '
        Me.LblObInfEnCieplnaWrWrKosztM2.AutoSize = True
        Me.LblObInfEnCieplnaWrWrKosztM2.Location = New System.Drawing.Point(12, 351)
        Me.LblObInfEnCieplnaWrWrKosztM2.Name = "LblObInfEnCieplnaWrWrKosztM2"
        Me.LblObInfEnCieplnaWrWrKosztM2.Size = New System.Drawing.Size(255, 17)
        Me.LblObInfEnCieplnaWrWrKosztM2.TabIndex = 9
        Me.LblObInfEnCieplnaWrWrKosztM2.Text = "Średni koszt na 1 m2 powierzchni lokali"
        '
        'LblObInfEnCieplnaWspolczynniki
        '
        Me.LblObInfEnCieplnaWspolczynniki.AutoSize = True
        Me.LblObInfEnCieplnaWspolczynniki.Location = New System.Drawing.Point(12, 310)
        Me.LblObInfEnCieplnaWspolczynniki.Name = "LblObInfEnCieplnaWspolczynniki"
        Me.LblObInfEnCieplnaWspolczynniki.Size = New System.Drawing.Size(419, 17)
        Me.LblObInfEnCieplnaWspolczynniki.TabIndex = 8
        Me.LblObInfEnCieplnaWspolczynniki.Text = "Stosowane współczynniki wyrównawcze dla poszczególnych lokali"
        '
        'LblObInfEnCieplnaWrWrZakupZm
        '
        Me.LblObInfEnCieplnaWrWrZakupZm.AutoSize = True
        Me.LblObInfEnCieplnaWrWrZakupZm.Location = New System.Drawing.Point(37, 268)
        Me.LblObInfEnCieplnaWrWrZakupZm.Name = "LblObInfEnCieplnaWrWrZakupZm"
        Me.LblObInfEnCieplnaWrWrZakupZm.Size = New System.Drawing.Size(198, 17)
        Me.LblObInfEnCieplnaWrWrZakupZm.TabIndex = 7
        Me.LblObInfEnCieplnaWrWrZakupZm.Text = "Koszty zmienne zakupu ciepła"
        '
        'LblObInfEnCieplnaWrWrZakupSt
        '
        Me.LblObInfEnCieplnaWrWrZakupSt.AutoSize = True
        Me.LblObInfEnCieplnaWrWrZakupSt.Location = New System.Drawing.Point(37, 226)
        Me.LblObInfEnCieplnaWrWrZakupSt.Name = "LblObInfEnCieplnaWrWrZakupSt"
        Me.LblObInfEnCieplnaWrWrZakupSt.Size = New System.Drawing.Size(175, 17)
        Me.LblObInfEnCieplnaWrWrZakupSt.TabIndex = 6
        Me.LblObInfEnCieplnaWrWrZakupSt.Text = "Koszty stałe zakupu ciepła"
        '
        'LblObInfEnCieplnaWrWrKoszt
        '
        Me.LblObInfEnCieplnaWrWrKoszt.AutoSize = True
        Me.LblObInfEnCieplnaWrWrKoszt.Location = New System.Drawing.Point(12, 183)
        Me.LblObInfEnCieplnaWrWrKoszt.Name = "LblObInfEnCieplnaWrWrKoszt"
        Me.LblObInfEnCieplnaWrWrKoszt.Size = New System.Drawing.Size(157, 17)
        Me.LblObInfEnCieplnaWrWrKoszt.TabIndex = 5
        Me.LblObInfEnCieplnaWrWrKoszt.Text = "Koszt pobranego ciepła"
        '
        'LblObInfEnCieplnaIloscNaM2
        '
        Me.LblObInfEnCieplnaIloscNaM2.AutoSize = True
        Me.LblObInfEnCieplnaIloscNaM2.Location = New System.Drawing.Point(12, 141)
        Me.LblObInfEnCieplnaIloscNaM2.Name = "LblObInfEnCieplnaIloscNaM2"
        Me.LblObInfEnCieplnaIloscNaM2.Size = New System.Drawing.Size(319, 17)
        Me.LblObInfEnCieplnaIloscNaM2.TabIndex = 4
        Me.LblObInfEnCieplnaIloscNaM2.Text = "Ilość pobranego ciepła na 1 m2 powierzchni lokali"
        '
        'LblObInfEnCieplnaPowierzchnia
        '
        Me.LblObInfEnCieplnaPowierzchnia.AutoSize = True
        Me.LblObInfEnCieplnaPowierzchnia.Location = New System.Drawing.Point(12, 18)
        Me.LblObInfEnCieplnaPowierzchnia.Name = "LblObInfEnCieplnaPowierzchnia"
        Me.LblObInfEnCieplnaPowierzchnia.Size = New System.Drawing.Size(140, 17)
        Me.LblObInfEnCieplnaPowierzchnia.TabIndex = 3
        Me.LblObInfEnCieplnaPowierzchnia.Text = "Łączna powierzchnia"
        '
        'LblObInfEnCieplnaIloscOdczyt
        '
        Me.LblObInfEnCieplnaIloscOdczyt.AutoSize = True
        Me.LblObInfEnCieplnaIloscOdczyt.Location = New System.Drawing.Point(12, 393)
        Me.LblObInfEnCieplnaIloscOdczyt.Name = "LblObInfEnCieplnaIloscOdczyt"
        Me.LblObInfEnCieplnaIloscOdczyt.Size = New System.Drawing.Size(447, 17)
        Me.LblObInfEnCieplnaIloscOdczyt.TabIndex = 2
        Me.LblObInfEnCieplnaIloscOdczyt.Text = "Ilość zarejestrowanego ciepła przez urządzenia pomiarowe w lokalach"
        '
        'TxtObInfEnCieplnaIloscDost
        '
        Me.TxtObInfEnCieplnaIloscDost.Location = New System.Drawing.Point(552, 97)
        Me.TxtObInfEnCieplnaIloscDost.MaxLength = 20
        Me.TxtObInfEnCieplnaIloscDost.Name = "TxtObInfEnCieplnaIloscDost"
        Me.TxtObInfEnCieplnaIloscDost.Size = New System.Drawing.Size(127, 22)
        Me.TxtObInfEnCieplnaIloscDost.TabIndex = 2
        Me.TxtObInfEnCieplnaIloscDost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblObInfEnCieplnaIloscDost
        '
        Me.LblObInfEnCieplnaIloscDost.AutoSize = True
        Me.LblObInfEnCieplnaIloscDost.Location = New System.Drawing.Point(12, 100)
        Me.LblObInfEnCieplnaIloscDost.Name = "LblObInfEnCieplnaIloscDost"
        Me.LblObInfEnCieplnaIloscDost.Size = New System.Drawing.Size(150, 17)
        Me.LblObInfEnCieplnaIloscDost.TabIndex = 0
        Me.LblObInfEnCieplnaIloscDost.Text = "Ilość pobranego ciepła"
        '
        'FrmSkladnikRozliczeniaObInfEnCieplna
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(796, 476)
        Me.Name = "FrmSkladnikRozliczeniaObInfEnCieplna"
        Me.Text = "Obowiązek informacyjny - parametry"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtObInfEnCieplnaIloscDost As System.Windows.Forms.TextBox
    Friend WithEvents LblObInfEnCieplnaIloscDost As System.Windows.Forms.Label
    Friend WithEvents LblObInfEnCieplnaWrWrKosztM2 As System.Windows.Forms.Label
    Friend WithEvents LblObInfEnCieplnaWspolczynniki As System.Windows.Forms.Label
    Friend WithEvents LblObInfEnCieplnaWrWrZakupZm As System.Windows.Forms.Label
    Friend WithEvents LblObInfEnCieplnaWrWrZakupSt As System.Windows.Forms.Label
    Friend WithEvents LblObInfEnCieplnaWrWrKoszt As System.Windows.Forms.Label
    Friend WithEvents LblObInfEnCieplnaIloscNaM2 As System.Windows.Forms.Label
    Friend WithEvents LblObInfEnCieplnaPowierzchnia As System.Windows.Forms.Label
    Friend WithEvents LblObInfEnCieplnaIloscOdczyt As System.Windows.Forms.Label
    Friend WithEvents TxtObInfEnCieplnaWrKosztM2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtObInfEnCieplnaWspolczynniki As System.Windows.Forms.TextBox
    Friend WithEvents TxtObInfEnCieplnaWrZakupZm As System.Windows.Forms.TextBox
    Friend WithEvents TxtObInfEnCieplnaWrZakupSt As System.Windows.Forms.TextBox
    Friend WithEvents TxtObInfEnCieplnaWrKoszt As System.Windows.Forms.TextBox
    Friend WithEvents TxtObInfEnCieplnaIloscNaM2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtObInfEnCieplnaPowierzchnia As System.Windows.Forms.TextBox
    Friend WithEvents TxtObInfEnCieplnaIloscOdczyt As System.Windows.Forms.TextBox
    Friend WithEvents CboObInfEnCieplnaIloscDostJm As System.Windows.Forms.ComboBox
    Friend WithEvents LblObInfEnCieplnaIloscNaM2Jm As System.Windows.Forms.Label
    Friend WithEvents LblObInfEnCieplnaIloscOdczytJm As System.Windows.Forms.Label
    Friend WithEvents TxtObInfEnCieplnaIloscObliczeniowa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblObInfEnCieplnaIloscObliczeniowaJm As System.Windows.Forms.Label

End Class
