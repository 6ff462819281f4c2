<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFiltrDokumentyST
  Inherits frmBaseItem

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then components.Dispose()
    MyBase.Dispose(disposing)
  End Sub

  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFiltrDokumentyST))
    Me.PnlMain = New System.Windows.Forms.Panel()
    Me.GBoxKontrahent = New System.Windows.Forms.GroupBox()
    Me.BtDostawca = New System.Windows.Forms.Button()
    Me.TxtDostawca = New System.Windows.Forms.Label()
    Me.ChkDostawca = New System.Windows.Forms.CheckBox()
    Me.GBoxOwner = New System.Windows.Forms.GroupBox()
    Me.CboOwner = New System.Windows.Forms.ComboBox()
    Me.ChkOwner = New System.Windows.Forms.CheckBox()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.RbStatusKsiegi = New System.Windows.Forms.RadioButton()
    Me.RbStatusBufor = New System.Windows.Forms.RadioButton()
    Me.ChkStatusDokumentu = New System.Windows.Forms.CheckBox()
    Me.GBoxRodzajDokumentow = New System.Windows.Forms.GroupBox()
    Me.CboRodzajDokumentu = New System.Windows.Forms.ComboBox()
    Me.ChkRodzajDokumentu = New System.Windows.Forms.CheckBox()
    Me.GBoxDataDokumentu = New System.Windows.Forms.GroupBox()
    Me.DtDataDo = New torlerel.PVDtPicker()
    Me.DtDataOd = New torlerel.PVDtPicker()
    Me.LblDataDo = New System.Windows.Forms.Label()
    Me.ChkDataDokumentu = New System.Windows.Forms.CheckBox()
    Me.GBoxOkresKsiegowy = New System.Windows.Forms.GroupBox()
    Me.CboOkresDo = New System.Windows.Forms.ComboBox()
    Me.LblOkresDo = New System.Windows.Forms.Label()
    Me.CboOkresOd = New System.Windows.Forms.ComboBox()
    Me.ChkOkresKsiegowy = New System.Windows.Forms.CheckBox()
    Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
    Me.PanelFill.SuspendLayout()
    Me.PnlMain.SuspendLayout()
    Me.GBoxKontrahent.SuspendLayout()
    Me.GBoxOwner.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.GBoxRodzajDokumentow.SuspendLayout()
    Me.GBoxDataDokumentu.SuspendLayout()
    Me.GBoxOkresKsiegowy.SuspendLayout()
    Me.SuspendLayout()
    'PanelFill
    Me.PanelFill.Controls.Add(Me.PnlMain)
    Me.PanelFill.Size = New System.Drawing.Size(716, 395)
    'PnlMain
    Me.PnlMain.Controls.Add(Me.GBoxKontrahent)
    Me.PnlMain.Controls.Add(Me.GBoxOwner)
    Me.PnlMain.Controls.Add(Me.GroupBox3)
    Me.PnlMain.Controls.Add(Me.GBoxRodzajDokumentow)
    Me.PnlMain.Controls.Add(Me.GBoxDataDokumentu)
    Me.PnlMain.Controls.Add(Me.GBoxOkresKsiegowy)
    Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PnlMain.Location = New System.Drawing.Point(0, 0)
    Me.PnlMain.Name = "PnlMain"
    Me.PnlMain.Size = New System.Drawing.Size(716, 395)
    Me.PnlMain.TabIndex = 1
    'GBoxKontrahent
    Me.GBoxKontrahent.Controls.Add(Me.BtDostawca)
    Me.GBoxKontrahent.Controls.Add(Me.TxtDostawca)
    Me.GBoxKontrahent.Controls.Add(Me.ChkDostawca)
    Me.GBoxKontrahent.Location = New System.Drawing.Point(3, 179)
    Me.GBoxKontrahent.Name = "GBoxKontrahent"
    Me.GBoxKontrahent.Size = New System.Drawing.Size(705, 102)
    Me.GBoxKontrahent.TabIndex = 29
    Me.GBoxKontrahent.TabStop = False
    Me.GBoxKontrahent.Text = "Dostawca / wytwórca"
    'BtDostawca
    Me.BtDostawca.ImageIndex = 0
    Me.BtDostawca.ImageList = Me.ImgListBt
    Me.BtDostawca.Location = New System.Drawing.Point(653, 49)
    Me.BtDostawca.Name = "BtDostawca"
    Me.BtDostawca.Size = New System.Drawing.Size(28, 26)
    Me.BtDostawca.TabIndex = 2
    Me.BtDostawca.Tag = "DOSTAWCA"
    'TxtDostawca
    Me.TxtDostawca.BackColor = System.Drawing.SystemColors.Window
    Me.TxtDostawca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.TxtDostawca.Location = New System.Drawing.Point(29, 51)
    Me.TxtDostawca.Name = "TxtDostawca"
    Me.TxtDostawca.Size = New System.Drawing.Size(618, 23)
    Me.TxtDostawca.TabIndex = 1
    Me.TxtDostawca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    'ChkDostawca
    Me.ChkDostawca.Location = New System.Drawing.Point(29, 28)
    Me.ChkDostawca.Name = "ChkDostawca"
    Me.ChkDostawca.Size = New System.Drawing.Size(230, 18)
    Me.ChkDostawca.TabIndex = 0
    Me.ChkDostawca.Text = "Dostawca / wytwórca"
    'GBoxOwner
    Me.GBoxOwner.Controls.Add(Me.CboOwner)
    Me.GBoxOwner.Controls.Add(Me.ChkOwner)
    Me.GBoxOwner.Location = New System.Drawing.Point(3, 287)
    Me.GBoxOwner.Name = "GBoxOwner"
    Me.GBoxOwner.Size = New System.Drawing.Size(355, 102)
    Me.GBoxOwner.TabIndex = 28
    Me.GBoxOwner.TabStop = False
    Me.GBoxOwner.Text = "Dokumenty użytkownika"
    'CboOwner
    Me.CboOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboOwner.Location = New System.Drawing.Point(29, 51)
    Me.CboOwner.Name = "CboOwner"
    Me.CboOwner.Size = New System.Drawing.Size(302, 24)
    Me.CboOwner.TabIndex = 1
    'ChkOwner
    Me.ChkOwner.Location = New System.Drawing.Point(29, 21)
    Me.ChkOwner.Name = "ChkOwner"
    Me.ChkOwner.Size = New System.Drawing.Size(230, 25)
    Me.ChkOwner.TabIndex = 0
    Me.ChkOwner.Text = "Użytkownik"
    'GroupBox3
    Me.GroupBox3.Controls.Add(Me.RbStatusKsiegi)
    Me.GroupBox3.Controls.Add(Me.RbStatusBufor)
    Me.GroupBox3.Controls.Add(Me.ChkStatusDokumentu)
    Me.GroupBox3.Location = New System.Drawing.Point(353, 3)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(355, 64)
    Me.GroupBox3.TabIndex = 27
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Status"
    'RbStatusKsiegi
    Me.RbStatusKsiegi.Location = New System.Drawing.Point(274, 23)
    Me.RbStatusKsiegi.Name = "RbStatusKsiegi"
    Me.RbStatusKsiegi.Size = New System.Drawing.Size(67, 28)
    Me.RbStatusKsiegi.TabIndex = 2
    Me.RbStatusKsiegi.Text = "Księgi"
    'RbStatusBufor
    Me.RbStatusBufor.Checked = True
    Me.RbStatusBufor.Location = New System.Drawing.Point(197, 23)
    Me.RbStatusBufor.Name = "RbStatusBufor"
    Me.RbStatusBufor.Size = New System.Drawing.Size(67, 28)
    Me.RbStatusBufor.TabIndex = 1
    Me.RbStatusBufor.TabStop = True
    Me.RbStatusBufor.Text = "Bufor"
    'ChkStatusDokumentu
    Me.ChkStatusDokumentu.Location = New System.Drawing.Point(29, 28)
    Me.ChkStatusDokumentu.Name = "ChkStatusDokumentu"
    Me.ChkStatusDokumentu.Size = New System.Drawing.Size(230, 18)
    Me.ChkStatusDokumentu.TabIndex = 0
    Me.ChkStatusDokumentu.Text = "Status dokumentu"
    'GBoxRodzajDokumentow
    Me.GBoxRodzajDokumentow.Controls.Add(Me.CboRodzajDokumentu)
    Me.GBoxRodzajDokumentow.Controls.Add(Me.ChkRodzajDokumentu)
    Me.GBoxRodzajDokumentow.Location = New System.Drawing.Point(353, 73)
    Me.GBoxRodzajDokumentow.Name = "GBoxRodzajDokumentow"
    Me.GBoxRodzajDokumentow.Size = New System.Drawing.Size(355, 99)
    Me.GBoxRodzajDokumentow.TabIndex = 26
    Me.GBoxRodzajDokumentow.TabStop = False
    Me.GBoxRodzajDokumentow.Text = "Rodzaj dokumentu"
    'CboRodzajDokumentu
    Me.CboRodzajDokumentu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboRodzajDokumentu.Location = New System.Drawing.Point(29, 51)
    Me.CboRodzajDokumentu.Name = "CboRodzajDokumentu"
    Me.CboRodzajDokumentu.Size = New System.Drawing.Size(302, 24)
    Me.CboRodzajDokumentu.TabIndex = 1
    'ChkRodzajDokumentu
    Me.ChkRodzajDokumentu.Location = New System.Drawing.Point(29, 21)
    Me.ChkRodzajDokumentu.Name = "ChkRodzajDokumentu"
    Me.ChkRodzajDokumentu.Size = New System.Drawing.Size(230, 25)
    Me.ChkRodzajDokumentu.TabIndex = 0
    Me.ChkRodzajDokumentu.Text = "Rodzaj dokumentu"
    'GBoxDataDokumentu
    Me.GBoxDataDokumentu.Controls.Add(Me.DtDataDo)
    Me.GBoxDataDokumentu.Controls.Add(Me.DtDataOd)
    Me.GBoxDataDokumentu.Controls.Add(Me.LblDataDo)
    Me.GBoxDataDokumentu.Controls.Add(Me.ChkDataDokumentu)
    Me.GBoxDataDokumentu.Location = New System.Drawing.Point(176, 3)
    Me.GBoxDataDokumentu.Name = "GBoxDataDokumentu"
    Me.GBoxDataDokumentu.Size = New System.Drawing.Size(168, 170)
    Me.GBoxDataDokumentu.TabIndex = 25
    Me.GBoxDataDokumentu.TabStop = False
    Me.GBoxDataDokumentu.Text = "Data dokumentu"
    'DtDataDo
    Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
    Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.DtDataDo.Location = New System.Drawing.Point(29, 120)
    Me.DtDataDo.Name = "DtDataDo"
    Me.DtDataDo.Size = New System.Drawing.Size(105, 20)
    Me.DtDataDo.TabIndex = 4
    Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
    'DtDataOd
    Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
    Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.DtDataOd.Location = New System.Drawing.Point(29, 51)
    Me.DtDataOd.Name = "DtDataOd"
    Me.DtDataOd.Size = New System.Drawing.Size(105, 20)
    Me.DtDataOd.TabIndex = 3
    Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
    'LblDataDo
    Me.LblDataDo.Location = New System.Drawing.Point(29, 97)
    Me.LblDataDo.Name = "LblDataDo"
    Me.LblDataDo.Size = New System.Drawing.Size(120, 18)
    Me.LblDataDo.TabIndex = 2
    Me.LblDataDo.Text = "Do:"
    Me.LblDataDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
    'ChkDataDokumentu
    Me.ChkDataDokumentu.Location = New System.Drawing.Point(29, 28)
    Me.ChkDataDokumentu.Name = "ChkDataDokumentu"
    Me.ChkDataDokumentu.Size = New System.Drawing.Size(105, 18)
    Me.ChkDataDokumentu.TabIndex = 0
    Me.ChkDataDokumentu.Text = "Od:"
    'GBoxOkresKsiegowy
    Me.GBoxOkresKsiegowy.Controls.Add(Me.CboOkresDo)
    Me.GBoxOkresKsiegowy.Controls.Add(Me.LblOkresDo)
    Me.GBoxOkresKsiegowy.Controls.Add(Me.CboOkresOd)
    Me.GBoxOkresKsiegowy.Controls.Add(Me.ChkOkresKsiegowy)
    Me.GBoxOkresKsiegowy.Location = New System.Drawing.Point(3, 3)
    Me.GBoxOkresKsiegowy.Name = "GBoxOkresKsiegowy"
    Me.GBoxOkresKsiegowy.Size = New System.Drawing.Size(168, 170)
    Me.GBoxOkresKsiegowy.TabIndex = 24
    Me.GBoxOkresKsiegowy.TabStop = False
    Me.GBoxOkresKsiegowy.Text = "Okres księgowy"
    'CboOkresDo
    Me.CboOkresDo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboOkresDo.Location = New System.Drawing.Point(29, 120)
    Me.CboOkresDo.Name = "CboOkresDo"
    Me.CboOkresDo.Size = New System.Drawing.Size(110, 24)
    Me.CboOkresDo.TabIndex = 3
    'LblOkresDo
    Me.LblOkresDo.Location = New System.Drawing.Point(29, 97)
    Me.LblOkresDo.Name = "LblOkresDo"
    Me.LblOkresDo.Size = New System.Drawing.Size(105, 18)
    Me.LblOkresDo.TabIndex = 2
    Me.LblOkresDo.Text = "Do:"
    Me.LblOkresDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
    'CboOkresOd
    Me.CboOkresOd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CboOkresOd.Location = New System.Drawing.Point(29, 51)
    Me.CboOkresOd.Name = "CboOkresOd"
    Me.CboOkresOd.Size = New System.Drawing.Size(110, 24)
    Me.CboOkresOd.TabIndex = 1
    'ChkOkresKsiegowy
    Me.ChkOkresKsiegowy.Enabled = False
    Me.ChkOkresKsiegowy.Location = New System.Drawing.Point(29, 28)
    Me.ChkOkresKsiegowy.Name = "ChkOkresKsiegowy"
    Me.ChkOkresKsiegowy.Size = New System.Drawing.Size(120, 18)
    Me.ChkOkresKsiegowy.TabIndex = 0
    Me.ChkOkresKsiegowy.Text = "Od:"
    'ImgListBt
    Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
    Me.ImgListBt.Images.SetKeyName(0, "")
    'FrmFiltrDokumentyST
    Me.Buttons = "OK;CLOSE"
    Me.ClientSize = New System.Drawing.Size(716, 432)
    Me.Name = "FrmFiltrDokumentyST"
    Me.Text = "Kryteria przeglądania - dokumenty ST"
    Me.PanelFill.ResumeLayout(False)
    Me.PnlMain.ResumeLayout(False)
    Me.GBoxKontrahent.ResumeLayout(False)
    Me.GBoxOwner.ResumeLayout(False)
    Me.GroupBox3.ResumeLayout(False)
    Me.GBoxRodzajDokumentow.ResumeLayout(False)
    Me.GBoxDataDokumentu.ResumeLayout(False)
    Me.GBoxOkresKsiegowy.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents PnlMain As System.Windows.Forms.Panel
  Friend WithEvents GBoxKontrahent As System.Windows.Forms.GroupBox
  Friend WithEvents BtDostawca As System.Windows.Forms.Button
  Friend WithEvents TxtDostawca As System.Windows.Forms.Label
  Friend WithEvents ChkDostawca As System.Windows.Forms.CheckBox
  Friend WithEvents GBoxOwner As System.Windows.Forms.GroupBox
  Friend WithEvents CboOwner As System.Windows.Forms.ComboBox
  Friend WithEvents ChkOwner As System.Windows.Forms.CheckBox
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents RbStatusKsiegi As System.Windows.Forms.RadioButton
  Friend WithEvents RbStatusBufor As System.Windows.Forms.RadioButton
  Friend WithEvents ChkStatusDokumentu As System.Windows.Forms.CheckBox
  Friend WithEvents GBoxRodzajDokumentow As System.Windows.Forms.GroupBox
  Friend WithEvents CboRodzajDokumentu As System.Windows.Forms.ComboBox
  Friend WithEvents ChkRodzajDokumentu As System.Windows.Forms.CheckBox
  Friend WithEvents GBoxDataDokumentu As System.Windows.Forms.GroupBox
  Friend WithEvents DtDataDo As PVDtPicker
  Friend WithEvents DtDataOd As PVDtPicker
  Friend WithEvents LblDataDo As System.Windows.Forms.Label
  Friend WithEvents ChkDataDokumentu As System.Windows.Forms.CheckBox
  Friend WithEvents GBoxOkresKsiegowy As System.Windows.Forms.GroupBox
  Friend WithEvents CboOkresDo As System.Windows.Forms.ComboBox
  Friend WithEvents LblOkresDo As System.Windows.Forms.Label
  Friend WithEvents CboOkresOd As System.Windows.Forms.ComboBox
  Friend WithEvents ChkOkresKsiegowy As System.Windows.Forms.CheckBox
  Friend WithEvents ImgListBt As System.Windows.Forms.ImageList

End Class
