<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintRozrCzZestBank
  Inherits frmBaseItem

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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintRozrCzZestBank))
    Me.GBoxDataDokumentu = New System.Windows.Forms.GroupBox()
    Me.RbWystawcaPodmiotEwidencji = New System.Windows.Forms.RadioButton()
    Me.RbWystawcaWlLicencji = New System.Windows.Forms.RadioButton()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.CboTekst = New System.Windows.Forms.ComboBox()
    Me.LblTekst = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.DtDataDo = New torlerel.PVDtPicker()
    Me.DtDataOd = New torlerel.PVDtPicker()
    Me.PanelFill.SuspendLayout()
    Me.GBoxDataDokumentu.SuspendLayout()
    Me.SuspendLayout()
    '
    'PanelFill
    '
    Me.PanelFill.Controls.Add(Me.GBoxDataDokumentu)
    Me.PanelFill.Size = New System.Drawing.Size(501, 282)
    '
    'GBoxDataDokumentu
    '
    Me.GBoxDataDokumentu.Controls.Add(Me.RbWystawcaPodmiotEwidencji)
    Me.GBoxDataDokumentu.Controls.Add(Me.RbWystawcaWlLicencji)
    Me.GBoxDataDokumentu.Controls.Add(Me.Label3)
    Me.GBoxDataDokumentu.Controls.Add(Me.CboTekst)
    Me.GBoxDataDokumentu.Controls.Add(Me.LblTekst)
    Me.GBoxDataDokumentu.Controls.Add(Me.Label2)
    Me.GBoxDataDokumentu.Controls.Add(Me.Label1)
    Me.GBoxDataDokumentu.Controls.Add(Me.DtDataDo)
    Me.GBoxDataDokumentu.Controls.Add(Me.DtDataOd)
    Me.GBoxDataDokumentu.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBoxDataDokumentu.Location = New System.Drawing.Point(0, 0)
    Me.GBoxDataDokumentu.Name = "GBoxDataDokumentu"
    Me.GBoxDataDokumentu.Size = New System.Drawing.Size(501, 282)
    Me.GBoxDataDokumentu.TabIndex = 3
    Me.GBoxDataDokumentu.TabStop = False
    '
    'RbWystawcaPodmiotEwidencji
    '
    Me.RbWystawcaPodmiotEwidencji.AutoSize = True
    Me.RbWystawcaPodmiotEwidencji.Location = New System.Drawing.Point(24, 213)
    Me.RbWystawcaPodmiotEwidencji.Name = "RbWystawcaPodmiotEwidencji"
    Me.RbWystawcaPodmiotEwidencji.Size = New System.Drawing.Size(353, 21)
    Me.RbWystawcaPodmiotEwidencji.TabIndex = 17
    Me.RbWystawcaPodmiotEwidencji.TabStop = True
    Me.RbWystawcaPodmiotEwidencji.Text = "W nagłówku pisma umieść dane podmiotu ewidencji"
    Me.RbWystawcaPodmiotEwidencji.UseVisualStyleBackColor = True
    '
    'RbWystawcaWlLicencji
    '
    Me.RbWystawcaWlLicencji.AutoSize = True
    Me.RbWystawcaWlLicencji.Location = New System.Drawing.Point(25, 177)
    Me.RbWystawcaWlLicencji.Name = "RbWystawcaWlLicencji"
    Me.RbWystawcaWlLicencji.Size = New System.Drawing.Size(346, 21)
    Me.RbWystawcaWlLicencji.TabIndex = 16
    Me.RbWystawcaWlLicencji.TabStop = True
    Me.RbWystawcaWlLicencji.Text = "W nagłówku pisma umieść dane właściciela licencji"
    Me.RbWystawcaWlLicencji.UseVisualStyleBackColor = True
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(22, 60)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(209, 17)
    Me.Label3.TabIndex = 15
    Me.Label3.Text = "Uwzględnij obciążenia z okresu:"
    '
    'CboTekst
    '
    Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboTekst.FormattingEnabled = True
    Me.CboTekst.Location = New System.Drawing.Point(24, 132)
    Me.CboTekst.Name = "CboTekst"
    Me.CboTekst.Size = New System.Drawing.Size(451, 24)
    Me.CboTekst.TabIndex = 9
    '
    'LblTekst
    '
    Me.LblTekst.AutoSize = True
    Me.LblTekst.Location = New System.Drawing.Point(21, 112)
    Me.LblTekst.Name = "LblTekst"
    Me.LblTekst.Size = New System.Drawing.Size(164, 17)
    Me.LblTekst.TabIndex = 10
    Me.LblTekst.Text = "Na wydruku umieść tekst"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(367, 37)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(57, 17)
    Me.Label2.TabIndex = 6
    Me.Label2.Text = "Do dnia"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(239, 37)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(58, 17)
    Me.Label1.TabIndex = 5
    Me.Label1.Text = "Od dnia"
    '
    'DtDataDo
    '
    Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
    Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.DtDataDo.Location = New System.Drawing.Point(370, 57)
    Me.DtDataDo.Name = "DtDataDo"
    Me.DtDataDo.Size = New System.Drawing.Size(105, 22)
    Me.DtDataDo.TabIndex = 4
    Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
    '
    'DtDataOd
    '
    Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
    Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.DtDataOd.Location = New System.Drawing.Point(242, 57)
    Me.DtDataOd.Name = "DtDataOd"
    Me.DtDataOd.Size = New System.Drawing.Size(105, 22)
    Me.DtDataOd.TabIndex = 3
    Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
    '
    'frmPrintRozrCzZestBank
    '
    Me.Buttons = "OK;CLOSE"
    Me.ClientSize = New System.Drawing.Size(501, 319)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmPrintRozrCzZestBank"
    Me.Text = "Powiadomienia dla banków"
    Me.PanelFill.ResumeLayout(False)
    Me.GBoxDataDokumentu.ResumeLayout(False)
    Me.GBoxDataDokumentu.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GBoxDataDokumentu As System.Windows.Forms.GroupBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents CboTekst As System.Windows.Forms.ComboBox
  Friend WithEvents LblTekst As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents DtDataDo As torlerel.PVDtPicker
  Friend WithEvents DtDataOd As torlerel.PVDtPicker
  Friend WithEvents RbWystawcaWlLicencji As System.Windows.Forms.RadioButton
  Friend WithEvents RbWystawcaPodmiotEwidencji As System.Windows.Forms.RadioButton
End Class
