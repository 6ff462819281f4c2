<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPozycjaDokumentuMagazynowegoNone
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPozycjaDokumentuMagazynowegoNone))
    Me.GBox = New System.Windows.Forms.GroupBox()
    Me.TxtWrNetto = New System.Windows.Forms.TextBox()
    Me.LblWrNetto = New System.Windows.Forms.Label()
    Me.CboStawkaVat = New System.Windows.Forms.ComboBox()
    Me.LblStawkaVat = New System.Windows.Forms.Label()
    Me.TxtCenaNetto = New System.Windows.Forms.TextBox()
    Me.LblCenaNetto = New System.Windows.Forms.Label()
    Me.CboJm = New System.Windows.Forms.ComboBox()
    Me.LblJm = New System.Windows.Forms.Label()
    Me.TxtIlosc = New System.Windows.Forms.TextBox()
    Me.LblIlosc = New System.Windows.Forms.Label()
    Me.TxtNazwa = New System.Windows.Forms.Label()
    Me.LblNazwa = New System.Windows.Forms.Label()
    Me.PanelFill.SuspendLayout()
    Me.GBox.SuspendLayout()
    Me.SuspendLayout()
    '
    'PanelFill
    '
    Me.PanelFill.Controls.Add(Me.GBox)
    Me.PanelFill.Size = New System.Drawing.Size(668, 166)
    '
    'GBox
    '
    Me.GBox.Controls.Add(Me.TxtWrNetto)
    Me.GBox.Controls.Add(Me.LblWrNetto)
    Me.GBox.Controls.Add(Me.CboStawkaVat)
    Me.GBox.Controls.Add(Me.LblStawkaVat)
    Me.GBox.Controls.Add(Me.TxtCenaNetto)
    Me.GBox.Controls.Add(Me.LblCenaNetto)
    Me.GBox.Controls.Add(Me.CboJm)
    Me.GBox.Controls.Add(Me.LblJm)
    Me.GBox.Controls.Add(Me.TxtIlosc)
    Me.GBox.Controls.Add(Me.LblIlosc)
    Me.GBox.Controls.Add(Me.TxtNazwa)
    Me.GBox.Controls.Add(Me.LblNazwa)
    Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBox.Location = New System.Drawing.Point(0, 0)
    Me.GBox.Name = "GBox"
    Me.GBox.Size = New System.Drawing.Size(668, 166)
    Me.GBox.TabIndex = 4
    Me.GBox.TabStop = False
    '
    'TxtWrNetto
    '
    Me.TxtWrNetto.Enabled = False
    Me.TxtWrNetto.Location = New System.Drawing.Point(537, 106)
    Me.TxtWrNetto.MaxLength = 12
    Me.TxtWrNetto.Name = "TxtWrNetto"
    Me.TxtWrNetto.Size = New System.Drawing.Size(109, 22)
    Me.TxtWrNetto.TabIndex = 11
    Me.TxtWrNetto.Text = "0,00"
    Me.TxtWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'LblWrNetto
    '
    Me.LblWrNetto.Location = New System.Drawing.Point(537, 87)
    Me.LblWrNetto.Name = "LblWrNetto"
    Me.LblWrNetto.Size = New System.Drawing.Size(109, 19)
    Me.LblWrNetto.TabIndex = 10
    Me.LblWrNetto.Text = "Wartość netto"
    Me.LblWrNetto.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'CboStawkaVat
    '
    Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboStawkaVat.Location = New System.Drawing.Point(394, 106)
    Me.CboStawkaVat.Name = "CboStawkaVat"
    Me.CboStawkaVat.Size = New System.Drawing.Size(120, 24)
    Me.CboStawkaVat.TabIndex = 9
    '
    'LblStawkaVat
    '
    Me.LblStawkaVat.Location = New System.Drawing.Point(394, 88)
    Me.LblStawkaVat.Name = "LblStawkaVat"
    Me.LblStawkaVat.Size = New System.Drawing.Size(120, 18)
    Me.LblStawkaVat.TabIndex = 8
    Me.LblStawkaVat.Text = "Stawka vat"
    '
    'TxtCenaNetto
    '
    Me.TxtCenaNetto.Location = New System.Drawing.Point(274, 106)
    Me.TxtCenaNetto.MaxLength = 12
    Me.TxtCenaNetto.Name = "TxtCenaNetto"
    Me.TxtCenaNetto.Size = New System.Drawing.Size(109, 22)
    Me.TxtCenaNetto.TabIndex = 7
    Me.TxtCenaNetto.Text = "0,00"
    Me.TxtCenaNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'LblCenaNetto
    '
    Me.LblCenaNetto.Location = New System.Drawing.Point(274, 88)
    Me.LblCenaNetto.Name = "LblCenaNetto"
    Me.LblCenaNetto.Size = New System.Drawing.Size(109, 18)
    Me.LblCenaNetto.TabIndex = 6
    Me.LblCenaNetto.Text = "Cena netto"
    Me.LblCenaNetto.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'CboJm
    '
    Me.CboJm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboJm.Location = New System.Drawing.Point(158, 106)
    Me.CboJm.Name = "CboJm"
    Me.CboJm.Size = New System.Drawing.Size(101, 24)
    Me.CboJm.TabIndex = 5
    '
    'LblJm
    '
    Me.LblJm.Location = New System.Drawing.Point(158, 88)
    Me.LblJm.Name = "LblJm"
    Me.LblJm.Size = New System.Drawing.Size(120, 18)
    Me.LblJm.TabIndex = 4
    Me.LblJm.Text = "J.m."
    '
    'TxtIlosc
    '
    Me.TxtIlosc.Location = New System.Drawing.Point(24, 106)
    Me.TxtIlosc.MaxLength = 12
    Me.TxtIlosc.Name = "TxtIlosc"
    Me.TxtIlosc.Size = New System.Drawing.Size(120, 22)
    Me.TxtIlosc.TabIndex = 3
    Me.TxtIlosc.Tag = "DEFAULT"
    Me.TxtIlosc.Text = "0,0000"
    Me.TxtIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'LblIlosc
    '
    Me.LblIlosc.Location = New System.Drawing.Point(24, 88)
    Me.LblIlosc.Name = "LblIlosc"
    Me.LblIlosc.Size = New System.Drawing.Size(120, 18)
    Me.LblIlosc.TabIndex = 2
    Me.LblIlosc.Text = "Ilość"
    Me.LblIlosc.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'TxtNazwa
    '
    Me.TxtNazwa.BackColor = System.Drawing.SystemColors.Window
    Me.TxtNazwa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.TxtNazwa.Location = New System.Drawing.Point(24, 46)
    Me.TxtNazwa.Name = "TxtNazwa"
    Me.TxtNazwa.Size = New System.Drawing.Size(622, 23)
    Me.TxtNazwa.TabIndex = 1
    Me.TxtNazwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LblNazwa
    '
    Me.LblNazwa.Location = New System.Drawing.Point(24, 28)
    Me.LblNazwa.Name = "LblNazwa"
    Me.LblNazwa.Size = New System.Drawing.Size(120, 18)
    Me.LblNazwa.TabIndex = 0
    Me.LblNazwa.Text = "Towar / materiał"
    '
    'frmPozycjaDokumentuMagazynowegoNone
    '
    Me.Buttons = "OK;CLOSE"
    Me.ClientSize = New System.Drawing.Size(668, 203)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmPozycjaDokumentuMagazynowegoNone"
    Me.Text = "Pozycja dokumentu"
    Me.PanelFill.ResumeLayout(False)
    Me.GBox.ResumeLayout(False)
    Me.GBox.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GBox As System.Windows.Forms.GroupBox
  Friend WithEvents TxtWrNetto As System.Windows.Forms.TextBox
  Friend WithEvents LblWrNetto As System.Windows.Forms.Label
  Friend WithEvents CboStawkaVat As System.Windows.Forms.ComboBox
  Friend WithEvents LblStawkaVat As System.Windows.Forms.Label
  Friend WithEvents TxtCenaNetto As System.Windows.Forms.TextBox
  Friend WithEvents LblCenaNetto As System.Windows.Forms.Label
  Friend WithEvents CboJm As System.Windows.Forms.ComboBox
  Friend WithEvents LblJm As System.Windows.Forms.Label
  Friend WithEvents TxtIlosc As System.Windows.Forms.TextBox
  Friend WithEvents LblIlosc As System.Windows.Forms.Label
  Friend WithEvents TxtNazwa As System.Windows.Forms.Label
  Friend WithEvents LblNazwa As System.Windows.Forms.Label
End Class
