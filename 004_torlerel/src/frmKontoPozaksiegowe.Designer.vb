Partial Class frmKontoPozaksiegowe
  Inherits frmBaseDbItem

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

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKontoPozaksiegowe))
    Me.GBox = New System.Windows.Forms.GroupBox()
    Me.LblRachunekbankowy = New System.Windows.Forms.Label()
    Me.CboRachunekBankowy = New System.Windows.Forms.ComboBox()
    Me.TxtNrKontaMaOdsetek = New System.Windows.Forms.TextBox()
    Me.LblNrKontaMaOdsetek = New System.Windows.Forms.Label()
    Me.ChkSprawozdanie = New System.Windows.Forms.CheckBox()
    Me.LblRodzajOdsetek = New System.Windows.Forms.Label()
    Me.LblSlownik = New System.Windows.Forms.Label()
    Me.CboSlownik = New System.Windows.Forms.ComboBox()
    Me.CboRodzajOdsetek = New System.Windows.Forms.ComboBox()
    Me.LblTyp = New System.Windows.Forms.Label()
    Me.ChkAkt = New System.Windows.Forms.CheckBox()
    Me.CboTyp = New System.Windows.Forms.ComboBox()
    Me.LblNrKonta = New System.Windows.Forms.Label()
    Me.TxtNrKonta = New System.Windows.Forms.TextBox()
    Me.LblNazwa = New System.Windows.Forms.Label()
    Me.TxtNazwa = New System.Windows.Forms.TextBox()
    Me.CboSekcjaSprFinPoza = New System.Windows.Forms.ComboBox()
    Me.PanelFill.SuspendLayout()
    Me.GBox.SuspendLayout()
    Me.SuspendLayout()
    '
    'PanelFill
    '
    Me.PanelFill.Controls.Add(Me.GBox)
    Me.PanelFill.Size = New System.Drawing.Size(517, 389)
    '
    'GBox
    '
    Me.GBox.Controls.Add(Me.CboSekcjaSprFinPoza)
    Me.GBox.Controls.Add(Me.LblRachunekbankowy)
    Me.GBox.Controls.Add(Me.CboRachunekBankowy)
    Me.GBox.Controls.Add(Me.TxtNrKontaMaOdsetek)
    Me.GBox.Controls.Add(Me.LblNrKontaMaOdsetek)
    Me.GBox.Controls.Add(Me.ChkSprawozdanie)
    Me.GBox.Controls.Add(Me.LblRodzajOdsetek)
    Me.GBox.Controls.Add(Me.LblSlownik)
    Me.GBox.Controls.Add(Me.CboSlownik)
    Me.GBox.Controls.Add(Me.CboRodzajOdsetek)
    Me.GBox.Controls.Add(Me.LblTyp)
    Me.GBox.Controls.Add(Me.ChkAkt)
    Me.GBox.Controls.Add(Me.CboTyp)
    Me.GBox.Controls.Add(Me.LblNrKonta)
    Me.GBox.Controls.Add(Me.TxtNrKonta)
    Me.GBox.Controls.Add(Me.LblNazwa)
    Me.GBox.Controls.Add(Me.TxtNazwa)
    Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBox.Location = New System.Drawing.Point(0, 0)
    Me.GBox.Name = "GBox"
    Me.GBox.Size = New System.Drawing.Size(517, 389)
    Me.GBox.TabIndex = 0
    Me.GBox.TabStop = False
    '
    'LblRachunekbankowy
    '
    Me.LblRachunekbankowy.Location = New System.Drawing.Point(16, 195)
    Me.LblRachunekbankowy.Name = "LblRachunekbankowy"
    Me.LblRachunekbankowy.Size = New System.Drawing.Size(404, 14)
    Me.LblRachunekbankowy.TabIndex = 40
    Me.LblRachunekbankowy.Text = "Rachunek bankowy dla wpłat"
    '
    'CboRachunekBankowy
    '
    Me.CboRachunekBankowy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboRachunekBankowy.Location = New System.Drawing.Point(19, 212)
    Me.CboRachunekBankowy.Name = "CboRachunekBankowy"
    Me.CboRachunekBankowy.Size = New System.Drawing.Size(475, 24)
    Me.CboRachunekBankowy.TabIndex = 6
    '
    'TxtNrKontaMaOdsetek
    '
    Me.TxtNrKontaMaOdsetek.Location = New System.Drawing.Point(259, 157)
    Me.TxtNrKontaMaOdsetek.MaxLength = 50
    Me.TxtNrKontaMaOdsetek.Name = "TxtNrKontaMaOdsetek"
    Me.TxtNrKontaMaOdsetek.Size = New System.Drawing.Size(235, 22)
    Me.TxtNrKontaMaOdsetek.TabIndex = 5
    '
    'LblNrKontaMaOdsetek
    '
    Me.LblNrKontaMaOdsetek.Location = New System.Drawing.Point(259, 138)
    Me.LblNrKontaMaOdsetek.Name = "LblNrKontaMaOdsetek"
    Me.LblNrKontaMaOdsetek.Size = New System.Drawing.Size(193, 14)
    Me.LblNrKontaMaOdsetek.TabIndex = 38
    Me.LblNrKontaMaOdsetek.Text = "Nr konta odsetek (MA)"
    '
    'ChkSprawozdanie
    '
    Me.ChkSprawozdanie.Location = New System.Drawing.Point(19, 301)
    Me.ChkSprawozdanie.Name = "ChkSprawozdanie"
    Me.ChkSprawozdanie.Size = New System.Drawing.Size(216, 19)
    Me.ChkSprawozdanie.TabIndex = 8
    Me.ChkSprawozdanie.Text = "Sprawozdanie finansowe"
    '
    'LblRodzajOdsetek
    '
    Me.LblRodzajOdsetek.Location = New System.Drawing.Point(19, 138)
    Me.LblRodzajOdsetek.Name = "LblRodzajOdsetek"
    Me.LblRodzajOdsetek.Size = New System.Drawing.Size(149, 14)
    Me.LblRodzajOdsetek.TabIndex = 35
    Me.LblRodzajOdsetek.Text = "Rodzaj odsetek"
    '
    'LblSlownik
    '
    Me.LblSlownik.Location = New System.Drawing.Point(259, 78)
    Me.LblSlownik.Name = "LblSlownik"
    Me.LblSlownik.Size = New System.Drawing.Size(149, 14)
    Me.LblSlownik.TabIndex = 34
    Me.LblSlownik.Text = "Słownik"
    '
    'CboSlownik
    '
    Me.CboSlownik.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboSlownik.Location = New System.Drawing.Point(259, 97)
    Me.CboSlownik.Name = "CboSlownik"
    Me.CboSlownik.Size = New System.Drawing.Size(235, 24)
    Me.CboSlownik.TabIndex = 3
    '
    'CboRodzajOdsetek
    '
    Me.CboRodzajOdsetek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboRodzajOdsetek.Location = New System.Drawing.Point(19, 157)
    Me.CboRodzajOdsetek.Name = "CboRodzajOdsetek"
    Me.CboRodzajOdsetek.Size = New System.Drawing.Size(226, 24)
    Me.CboRodzajOdsetek.TabIndex = 4
    '
    'LblTyp
    '
    Me.LblTyp.Location = New System.Drawing.Point(19, 78)
    Me.LblTyp.Name = "LblTyp"
    Me.LblTyp.Size = New System.Drawing.Size(149, 14)
    Me.LblTyp.TabIndex = 32
    Me.LblTyp.Text = "Typ konta"
    '
    'ChkAkt
    '
    Me.ChkAkt.Location = New System.Drawing.Point(19, 261)
    Me.ChkAkt.Name = "ChkAkt"
    Me.ChkAkt.Size = New System.Drawing.Size(91, 23)
    Me.ChkAkt.TabIndex = 7
    Me.ChkAkt.Text = "Aktywne"
    '
    'CboTyp
    '
    Me.CboTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboTyp.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
    Me.CboTyp.Location = New System.Drawing.Point(19, 97)
    Me.CboTyp.Name = "CboTyp"
    Me.CboTyp.Size = New System.Drawing.Size(226, 24)
    Me.CboTyp.TabIndex = 2
    '
    'LblNrKonta
    '
    Me.LblNrKonta.Location = New System.Drawing.Point(19, 23)
    Me.LblNrKonta.Name = "LblNrKonta"
    Me.LblNrKonta.Size = New System.Drawing.Size(67, 14)
    Me.LblNrKonta.TabIndex = 30
    Me.LblNrKonta.Text = "Nr konta"
    '
    'TxtNrKonta
    '
    Me.TxtNrKonta.Location = New System.Drawing.Point(19, 42)
    Me.TxtNrKonta.MaxLength = 3
    Me.TxtNrKonta.Name = "TxtNrKonta"
    Me.TxtNrKonta.Size = New System.Drawing.Size(58, 22)
    Me.TxtNrKonta.TabIndex = 0
    Me.TxtNrKonta.Tag = ""
    '
    'LblNazwa
    '
    Me.LblNazwa.Location = New System.Drawing.Point(91, 23)
    Me.LblNazwa.Name = "LblNazwa"
    Me.LblNazwa.Size = New System.Drawing.Size(53, 14)
    Me.LblNazwa.TabIndex = 29
    Me.LblNazwa.Text = "Nazwa"
    '
    'TxtNazwa
    '
    Me.TxtNazwa.Location = New System.Drawing.Point(91, 42)
    Me.TxtNazwa.MaxLength = 200
    Me.TxtNazwa.Name = "TxtNazwa"
    Me.TxtNazwa.Size = New System.Drawing.Size(403, 22)
    Me.TxtNazwa.TabIndex = 1
    Me.TxtNazwa.Tag = "DEFAULT"
    '
    'CboSekcjaSprFinPoza
    '
    Me.CboSekcjaSprFinPoza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboSekcjaSprFinPoza.Location = New System.Drawing.Point(19, 326)
    Me.CboSekcjaSprFinPoza.Name = "CboSekcjaSprFinPoza"
    Me.CboSekcjaSprFinPoza.Size = New System.Drawing.Size(475, 24)
    Me.CboSekcjaSprFinPoza.TabIndex = 41
    '
    'frmKontoPozaksiegowe
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
    Me.ClientSize = New System.Drawing.Size(517, 426)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmKontoPozaksiegowe"
    Me.Text = "Konto pozaksięgowe"
    Me.PanelFill.ResumeLayout(False)
    Me.GBox.ResumeLayout(False)
    Me.GBox.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents GBox As GroupBox
  Friend WithEvents LblTyp As Label
  Friend WithEvents CboTyp As ComboBox
  Friend WithEvents LblNazwa As Label
  Friend WithEvents TxtNazwa As TextBox
  Friend WithEvents LblNrKonta As Label
  Friend WithEvents TxtNrKonta As TextBox
  Friend WithEvents ChkAkt As CheckBox
  Friend WithEvents CboRodzajOdsetek As ComboBox
  Friend WithEvents CboSlownik As ComboBox
  Friend WithEvents LblRodzajOdsetek As Label
  Friend WithEvents LblSlownik As Label
  Friend WithEvents TxtNrKontaMaOdsetek As TextBox
  Friend WithEvents LblNrKontaMaOdsetek As Label
  Friend WithEvents LblRachunekbankowy As Label
  Friend WithEvents CboRachunekBankowy As ComboBox
  Friend WithEvents CboSekcjaSprFinPoza As ComboBox
  Friend WithEvents ChkSprawozdanie As CheckBox
End Class
