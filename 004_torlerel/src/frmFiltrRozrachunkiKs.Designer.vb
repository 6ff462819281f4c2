<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrRozrachunkiKs
  Inherits frmBaseItem

  'Form overrides dispose to clean up the component list.
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrRozrachunkiKs))
    Me.GBox = New System.Windows.Forms.GroupBox()
    Me.ChkKwotaDo = New System.Windows.Forms.CheckBox()
    Me.ChkKwotaOd = New System.Windows.Forms.CheckBox()
    Me.TxtKwotaDo = New System.Windows.Forms.TextBox()
    Me.TxtKwotaOd = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.CboTypSalda = New System.Windows.Forms.ComboBox()
    Me.LblOkres = New System.Windows.Forms.Label()
    Me.CboOkres = New System.Windows.Forms.ComboBox()
    Me.GBoxKonto = New System.Windows.Forms.GroupBox()
    Me.BtPlanKont = New System.Windows.Forms.Button()
    Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
    Me.TxtNrKonta = New System.Windows.Forms.TextBox()
    Me.TxtNazwaKonta = New System.Windows.Forms.Label()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.RbEmailSendOplatyNie = New System.Windows.Forms.RadioButton()
    Me.RbEmailSendOplatyTak = New System.Windows.Forms.RadioButton()
    Me.ChkEmailSendOplaty = New System.Windows.Forms.CheckBox()
    Me.ChkPominNieaktywne = New System.Windows.Forms.CheckBox()
    Me.PanelFill.SuspendLayout()
    Me.GBox.SuspendLayout()
    Me.GBoxKonto.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.SuspendLayout()
    '
    'PanelFill
    '
    Me.PanelFill.Controls.Add(Me.GroupBox1)
    Me.PanelFill.Controls.Add(Me.GBoxKonto)
    Me.PanelFill.Controls.Add(Me.GBox)
    Me.PanelFill.Size = New System.Drawing.Size(532, 400)
    '
    'GBox
    '
    Me.GBox.Controls.Add(Me.ChkKwotaDo)
    Me.GBox.Controls.Add(Me.ChkKwotaOd)
    Me.GBox.Controls.Add(Me.TxtKwotaDo)
    Me.GBox.Controls.Add(Me.TxtKwotaOd)
    Me.GBox.Controls.Add(Me.Label1)
    Me.GBox.Controls.Add(Me.CboTypSalda)
    Me.GBox.Controls.Add(Me.LblOkres)
    Me.GBox.Controls.Add(Me.CboOkres)
    Me.GBox.Dock = System.Windows.Forms.DockStyle.Top
    Me.GBox.Location = New System.Drawing.Point(0, 0)
    Me.GBox.Name = "GBox"
    Me.GBox.Size = New System.Drawing.Size(532, 185)
    Me.GBox.TabIndex = 6
    Me.GBox.TabStop = False
    '
    'ChkKwotaDo
    '
    Me.ChkKwotaDo.Location = New System.Drawing.Point(178, 134)
    Me.ChkKwotaDo.Name = "ChkKwotaDo"
    Me.ChkKwotaDo.Size = New System.Drawing.Size(91, 28)
    Me.ChkKwotaDo.TabIndex = 6
    Me.ChkKwotaDo.Text = "Do kwoty:"
    '
    'ChkKwotaOd
    '
    Me.ChkKwotaOd.Location = New System.Drawing.Point(178, 92)
    Me.ChkKwotaOd.Name = "ChkKwotaOd"
    Me.ChkKwotaOd.Size = New System.Drawing.Size(91, 28)
    Me.ChkKwotaOd.TabIndex = 4
    Me.ChkKwotaOd.Text = "Od kwoty:"
    '
    'TxtKwotaDo
    '
    Me.TxtKwotaDo.Location = New System.Drawing.Point(269, 134)
    Me.TxtKwotaDo.MaxLength = 10
    Me.TxtKwotaDo.Name = "TxtKwotaDo"
    Me.TxtKwotaDo.Size = New System.Drawing.Size(96, 22)
    Me.TxtKwotaDo.TabIndex = 7
    Me.TxtKwotaDo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'TxtKwotaOd
    '
    Me.TxtKwotaOd.Location = New System.Drawing.Point(269, 92)
    Me.TxtKwotaOd.MaxLength = 10
    Me.TxtKwotaOd.Name = "TxtKwotaOd"
    Me.TxtKwotaOd.Size = New System.Drawing.Size(96, 22)
    Me.TxtKwotaOd.TabIndex = 5
    Me.TxtKwotaOd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(178, 28)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(244, 18)
    Me.Label1.TabIndex = 5
    Me.Label1.Text = "Rodzaj sald"
    '
    'CboTypSalda
    '
    Me.CboTypSalda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboTypSalda.Location = New System.Drawing.Point(178, 46)
    Me.CboTypSalda.Name = "CboTypSalda"
    Me.CboTypSalda.Size = New System.Drawing.Size(321, 24)
    Me.CboTypSalda.TabIndex = 3
    '
    'LblOkres
    '
    Me.LblOkres.Location = New System.Drawing.Point(19, 28)
    Me.LblOkres.Name = "LblOkres"
    Me.LblOkres.Size = New System.Drawing.Size(120, 18)
    Me.LblOkres.TabIndex = 3
    Me.LblOkres.Text = "Okres księgowy"
    '
    'CboOkres
    '
    Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboOkres.Location = New System.Drawing.Point(19, 46)
    Me.CboOkres.Name = "CboOkres"
    Me.CboOkres.Size = New System.Drawing.Size(110, 24)
    Me.CboOkres.TabIndex = 2
    '
    'GBoxKonto
    '
    Me.GBoxKonto.Controls.Add(Me.ChkPominNieaktywne)
    Me.GBoxKonto.Controls.Add(Me.BtPlanKont)
    Me.GBoxKonto.Controls.Add(Me.TxtNrKonta)
    Me.GBoxKonto.Controls.Add(Me.TxtNazwaKonta)
    Me.GBoxKonto.Dock = System.Windows.Forms.DockStyle.Top
    Me.GBoxKonto.Location = New System.Drawing.Point(0, 185)
    Me.GBoxKonto.Name = "GBoxKonto"
    Me.GBoxKonto.Size = New System.Drawing.Size(532, 145)
    Me.GBoxKonto.TabIndex = 7
    Me.GBoxKonto.TabStop = False
    Me.GBoxKonto.Text = "Konto księgowe"
    '
    'BtPlanKont
    '
    Me.BtPlanKont.ImageIndex = 0
    Me.BtPlanKont.ImageList = Me.ImgListBt
    Me.BtPlanKont.Location = New System.Drawing.Point(470, 51)
    Me.BtPlanKont.Name = "BtPlanKont"
    Me.BtPlanKont.Size = New System.Drawing.Size(29, 23)
    Me.BtPlanKont.TabIndex = 1
    '
    'ImgListBt
    '
    Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
    Me.ImgListBt.Images.SetKeyName(0, "")
    '
    'TxtNrKonta
    '
    Me.TxtNrKonta.Location = New System.Drawing.Point(19, 51)
    Me.TxtNrKonta.MaxLength = 30
    Me.TxtNrKonta.Name = "TxtNrKonta"
    Me.TxtNrKonta.Size = New System.Drawing.Size(144, 22)
    Me.TxtNrKonta.TabIndex = 0
    Me.TxtNrKonta.Tag = "DEFAULT"
    '
    'TxtNazwaKonta
    '
    Me.TxtNazwaKonta.BackColor = System.Drawing.SystemColors.Window
    Me.TxtNazwaKonta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.TxtNazwaKonta.Location = New System.Drawing.Point(178, 51)
    Me.TxtNazwaKonta.Name = "TxtNazwaKonta"
    Me.TxtNazwaKonta.Size = New System.Drawing.Size(288, 23)
    Me.TxtNazwaKonta.TabIndex = 502
    Me.TxtNazwaKonta.Text = "Nazwa konta"
    Me.TxtNazwaKonta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.RbEmailSendOplatyNie)
    Me.GroupBox1.Controls.Add(Me.RbEmailSendOplatyTak)
    Me.GroupBox1.Controls.Add(Me.ChkEmailSendOplaty)
    Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GroupBox1.Location = New System.Drawing.Point(0, 330)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(532, 70)
    Me.GroupBox1.TabIndex = 15
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Odbiorcy: e-mail / wydruki"
    '
    'RbEmailSendOplatyNie
    '
    Me.RbEmailSendOplatyNie.AutoSize = True
    Me.RbEmailSendOplatyNie.Location = New System.Drawing.Point(379, 27)
    Me.RbEmailSendOplatyNie.Name = "RbEmailSendOplatyNie"
    Me.RbEmailSendOplatyNie.Size = New System.Drawing.Size(80, 21)
    Me.RbEmailSendOplatyNie.TabIndex = 2
    Me.RbEmailSendOplatyNie.Text = "Wydruki"
    '
    'RbEmailSendOplatyTak
    '
    Me.RbEmailSendOplatyTak.AutoSize = True
    Me.RbEmailSendOplatyTak.Checked = True
    Me.RbEmailSendOplatyTak.Location = New System.Drawing.Point(202, 27)
    Me.RbEmailSendOplatyTak.Name = "RbEmailSendOplatyTak"
    Me.RbEmailSendOplatyTak.Size = New System.Drawing.Size(68, 21)
    Me.RbEmailSendOplatyTak.TabIndex = 1
    Me.RbEmailSendOplatyTak.TabStop = True
    Me.RbEmailSendOplatyTak.Text = "E-mail"
    '
    'ChkEmailSendOplaty
    '
    Me.ChkEmailSendOplaty.AutoSize = True
    Me.ChkEmailSendOplaty.Location = New System.Drawing.Point(19, 27)
    Me.ChkEmailSendOplaty.Name = "ChkEmailSendOplaty"
    Me.ChkEmailSendOplaty.Size = New System.Drawing.Size(87, 21)
    Me.ChkEmailSendOplaty.TabIndex = 0
    Me.ChkEmailSendOplaty.Text = "Odbiorcy"
    '
    'ChkPominNieaktywne
    '
    Me.ChkPominNieaktywne.AutoSize = True
    Me.ChkPominNieaktywne.Location = New System.Drawing.Point(19, 94)
    Me.ChkPominNieaktywne.Name = "ChkPominNieaktywne"
    Me.ChkPominNieaktywne.Size = New System.Drawing.Size(182, 21)
    Me.ChkPominNieaktywne.TabIndex = 503
    Me.ChkPominNieaktywne.Text = "Pomiń konta nieaktywne"
    '
    'frmFiltrRozrachunkiKs
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
    Me.Buttons = "OK;CLOSE"
    Me.ClientSize = New System.Drawing.Size(532, 437)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmFiltrRozrachunkiKs"
    Me.Text = "Filtr rozrachunki"
    Me.PanelFill.ResumeLayout(False)
    Me.GBox.ResumeLayout(False)
    Me.GBox.PerformLayout()
    Me.GBoxKonto.ResumeLayout(False)
    Me.GBoxKonto.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GBox As GroupBox
  Friend WithEvents LblOkres As Label
  Friend WithEvents CboOkres As ComboBox
  Friend WithEvents GBoxKonto As GroupBox
  Friend WithEvents BtPlanKont As Button
  Friend WithEvents TxtNrKonta As TextBox
  Friend WithEvents TxtNazwaKonta As Label
  Friend WithEvents Label1 As Label
  Friend WithEvents ImgListBt As ImageList
  Friend WithEvents CboTypSalda As ComboBox
  Friend WithEvents TxtKwotaOd As TextBox
  Friend WithEvents TxtKwotaDo As TextBox
  Friend WithEvents ChkKwotaOd As CheckBox
  Friend WithEvents GroupBox1 As GroupBox
  Friend WithEvents RbEmailSendOplatyNie As RadioButton
  Friend WithEvents RbEmailSendOplatyTak As RadioButton
  Friend WithEvents ChkEmailSendOplaty As CheckBox
  Friend WithEvents ChkPominNieaktywne As CheckBox
  Friend WithEvents ChkKwotaDo As CheckBox
End Class
