<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrDokumentyMagazynowe
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrDokumentyMagazynowe))
        Me.GBoxKontrahent = New System.Windows.Forms.GroupBox()
        Me.BtKontrahent = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtKontrahent = New System.Windows.Forms.Label()
        Me.ChkKontrahent = New System.Windows.Forms.CheckBox()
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
        Me.GBoxMagazyn = New System.Windows.Forms.GroupBox()
        Me.CboMagazyn = New System.Windows.Forms.ComboBox()
        Me.ChkMagazyn = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxKontrahent.SuspendLayout()
        Me.GBoxOwner.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GBoxRodzajDokumentow.SuspendLayout()
        Me.GBoxDataDokumentu.SuspendLayout()
        Me.GBoxOkresKsiegowy.SuspendLayout()
        Me.GBoxMagazyn.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxMagazyn)
        Me.PanelFill.Controls.Add(Me.GBoxKontrahent)
        Me.PanelFill.Controls.Add(Me.GBoxOwner)
        Me.PanelFill.Controls.Add(Me.GroupBox3)
        Me.PanelFill.Controls.Add(Me.GBoxRodzajDokumentow)
        Me.PanelFill.Controls.Add(Me.GBoxDataDokumentu)
        Me.PanelFill.Controls.Add(Me.GBoxOkresKsiegowy)
        Me.PanelFill.Size = New System.Drawing.Size(714, 395)
        '
        'GBoxKontrahent
        '
        Me.GBoxKontrahent.Controls.Add(Me.BtKontrahent)
        Me.GBoxKontrahent.Controls.Add(Me.TxtKontrahent)
        Me.GBoxKontrahent.Controls.Add(Me.ChkKontrahent)
        Me.GBoxKontrahent.Location = New System.Drawing.Point(3, 286)
        Me.GBoxKontrahent.Name = "GBoxKontrahent"
        Me.GBoxKontrahent.Size = New System.Drawing.Size(705, 102)
        Me.GBoxKontrahent.TabIndex = 21
        Me.GBoxKontrahent.TabStop = False
        Me.GBoxKontrahent.Text = "Kontrahent"
        '
        'BtKontrahent
        '
        Me.BtKontrahent.ImageIndex = 0
        Me.BtKontrahent.ImageList = Me.ImgListBt
        Me.BtKontrahent.Location = New System.Drawing.Point(653, 49)
        Me.BtKontrahent.Name = "BtKontrahent"
        Me.BtKontrahent.Size = New System.Drawing.Size(28, 26)
        Me.BtKontrahent.TabIndex = 2
        Me.BtKontrahent.Tag = "PLATNIK"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'TxtKontrahent
        '
        Me.TxtKontrahent.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontrahent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontrahent.Location = New System.Drawing.Point(29, 51)
        Me.TxtKontrahent.Name = "TxtKontrahent"
        Me.TxtKontrahent.Size = New System.Drawing.Size(618, 23)
        Me.TxtKontrahent.TabIndex = 1
        Me.TxtKontrahent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkKontrahent
        '
        Me.ChkKontrahent.Location = New System.Drawing.Point(29, 28)
        Me.ChkKontrahent.Name = "ChkKontrahent"
        Me.ChkKontrahent.Size = New System.Drawing.Size(230, 18)
        Me.ChkKontrahent.TabIndex = 0
        Me.ChkKontrahent.Text = "Kontrahent"
        '
        'GBoxOwner
        '
        Me.GBoxOwner.Controls.Add(Me.CboOwner)
        Me.GBoxOwner.Controls.Add(Me.ChkOwner)
        Me.GBoxOwner.Location = New System.Drawing.Point(353, 178)
        Me.GBoxOwner.Name = "GBoxOwner"
        Me.GBoxOwner.Size = New System.Drawing.Size(355, 102)
        Me.GBoxOwner.TabIndex = 18
        Me.GBoxOwner.TabStop = False
        Me.GBoxOwner.Text = "Dokumenty użytkownika"
        '
        'CboOwner
        '
        Me.CboOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOwner.Location = New System.Drawing.Point(29, 51)
        Me.CboOwner.Name = "CboOwner"
        Me.CboOwner.Size = New System.Drawing.Size(302, 24)
        Me.CboOwner.TabIndex = 1
        '
        'ChkOwner
        '
        Me.ChkOwner.Location = New System.Drawing.Point(29, 21)
        Me.ChkOwner.Name = "ChkOwner"
        Me.ChkOwner.Size = New System.Drawing.Size(230, 25)
        Me.ChkOwner.TabIndex = 0
        Me.ChkOwner.Text = "Użytkownik"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RbStatusKsiegi)
        Me.GroupBox3.Controls.Add(Me.RbStatusBufor)
        Me.GroupBox3.Controls.Add(Me.ChkStatusDokumentu)
        Me.GroupBox3.Location = New System.Drawing.Point(353, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(355, 64)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Status"
        '
        'RbStatusKsiegi
        '
        Me.RbStatusKsiegi.Location = New System.Drawing.Point(274, 23)
        Me.RbStatusKsiegi.Name = "RbStatusKsiegi"
        Me.RbStatusKsiegi.Size = New System.Drawing.Size(67, 28)
        Me.RbStatusKsiegi.TabIndex = 2
        Me.RbStatusKsiegi.Text = "Księgi"
        '
        'RbStatusBufor
        '
        Me.RbStatusBufor.Checked = True
        Me.RbStatusBufor.Location = New System.Drawing.Point(197, 23)
        Me.RbStatusBufor.Name = "RbStatusBufor"
        Me.RbStatusBufor.Size = New System.Drawing.Size(67, 28)
        Me.RbStatusBufor.TabIndex = 1
        Me.RbStatusBufor.TabStop = True
        Me.RbStatusBufor.Text = "Bufor"
        '
        'ChkStatusDokumentu
        '
        Me.ChkStatusDokumentu.Location = New System.Drawing.Point(29, 28)
        Me.ChkStatusDokumentu.Name = "ChkStatusDokumentu"
        Me.ChkStatusDokumentu.Size = New System.Drawing.Size(230, 18)
        Me.ChkStatusDokumentu.TabIndex = 0
        Me.ChkStatusDokumentu.Text = "Status dokumentu"
        '
        'GBoxRodzajDokumentow
        '
        Me.GBoxRodzajDokumentow.Controls.Add(Me.CboRodzajDokumentu)
        Me.GBoxRodzajDokumentow.Controls.Add(Me.ChkRodzajDokumentu)
        Me.GBoxRodzajDokumentow.Location = New System.Drawing.Point(3, 178)
        Me.GBoxRodzajDokumentow.Name = "GBoxRodzajDokumentow"
        Me.GBoxRodzajDokumentow.Size = New System.Drawing.Size(341, 102)
        Me.GBoxRodzajDokumentow.TabIndex = 16
        Me.GBoxRodzajDokumentow.TabStop = False
        Me.GBoxRodzajDokumentow.Text = "Rodzaj dokumentów"
        '
        'CboRodzajDokumentu
        '
        Me.CboRodzajDokumentu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajDokumentu.Location = New System.Drawing.Point(29, 51)
        Me.CboRodzajDokumentu.Name = "CboRodzajDokumentu"
        Me.CboRodzajDokumentu.Size = New System.Drawing.Size(288, 24)
        Me.CboRodzajDokumentu.TabIndex = 1
        '
        'ChkRodzajDokumentu
        '
        Me.ChkRodzajDokumentu.Location = New System.Drawing.Point(29, 21)
        Me.ChkRodzajDokumentu.Name = "ChkRodzajDokumentu"
        Me.ChkRodzajDokumentu.Size = New System.Drawing.Size(230, 25)
        Me.ChkRodzajDokumentu.TabIndex = 0
        Me.ChkRodzajDokumentu.Text = "Rodzaj dokumentu"
        '
        'GBoxDataDokumentu
        '
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataOd)
        Me.GBoxDataDokumentu.Controls.Add(Me.LblDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.ChkDataDokumentu)
        Me.GBoxDataDokumentu.Location = New System.Drawing.Point(176, 3)
        Me.GBoxDataDokumentu.Name = "GBoxDataDokumentu"
        Me.GBoxDataDokumentu.Size = New System.Drawing.Size(168, 170)
        Me.GBoxDataDokumentu.TabIndex = 15
        Me.GBoxDataDokumentu.TabStop = False
        Me.GBoxDataDokumentu.Text = "Data dokumentu"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(29, 120)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataDo.TabIndex = 4
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(29, 51)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataOd.TabIndex = 3
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(29, 97)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(120, 18)
        Me.LblDataDo.TabIndex = 2
        Me.LblDataDo.Text = "Do:"
        Me.LblDataDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkDataDokumentu
        '
        Me.ChkDataDokumentu.Location = New System.Drawing.Point(29, 28)
        Me.ChkDataDokumentu.Name = "ChkDataDokumentu"
        Me.ChkDataDokumentu.Size = New System.Drawing.Size(105, 18)
        Me.ChkDataDokumentu.TabIndex = 0
        Me.ChkDataDokumentu.Text = "Od:"
        '
        'GBoxOkresKsiegowy
        '
        Me.GBoxOkresKsiegowy.Controls.Add(Me.CboOkresDo)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.LblOkresDo)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.CboOkresOd)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.ChkOkresKsiegowy)
        Me.GBoxOkresKsiegowy.Location = New System.Drawing.Point(3, 3)
        Me.GBoxOkresKsiegowy.Name = "GBoxOkresKsiegowy"
        Me.GBoxOkresKsiegowy.Size = New System.Drawing.Size(168, 170)
        Me.GBoxOkresKsiegowy.TabIndex = 14
        Me.GBoxOkresKsiegowy.TabStop = False
        Me.GBoxOkresKsiegowy.Text = "Okres księgowy"
        '
        'CboOkresDo
        '
        Me.CboOkresDo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresDo.Location = New System.Drawing.Point(29, 120)
        Me.CboOkresDo.Name = "CboOkresDo"
        Me.CboOkresDo.Size = New System.Drawing.Size(110, 24)
        Me.CboOkresDo.TabIndex = 3
        '
        'LblOkresDo
        '
        Me.LblOkresDo.Location = New System.Drawing.Point(29, 97)
        Me.LblOkresDo.Name = "LblOkresDo"
        Me.LblOkresDo.Size = New System.Drawing.Size(105, 18)
        Me.LblOkresDo.TabIndex = 2
        Me.LblOkresDo.Text = "Do:"
        Me.LblOkresDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboOkresOd
        '
        Me.CboOkresOd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresOd.Location = New System.Drawing.Point(29, 51)
        Me.CboOkresOd.Name = "CboOkresOd"
        Me.CboOkresOd.Size = New System.Drawing.Size(110, 24)
        Me.CboOkresOd.TabIndex = 1
        '
        'ChkOkresKsiegowy
        '
        Me.ChkOkresKsiegowy.Enabled = False
        Me.ChkOkresKsiegowy.Location = New System.Drawing.Point(29, 28)
        Me.ChkOkresKsiegowy.Name = "ChkOkresKsiegowy"
        Me.ChkOkresKsiegowy.Size = New System.Drawing.Size(120, 18)
        Me.ChkOkresKsiegowy.TabIndex = 0
        Me.ChkOkresKsiegowy.Text = "Od:"
        '
        'GBoxMagazyn
        '
        Me.GBoxMagazyn.Controls.Add(Me.CboMagazyn)
        Me.GBoxMagazyn.Controls.Add(Me.ChkMagazyn)
        Me.GBoxMagazyn.Location = New System.Drawing.Point(353, 70)
        Me.GBoxMagazyn.Name = "GBoxMagazyn"
        Me.GBoxMagazyn.Size = New System.Drawing.Size(355, 102)
        Me.GBoxMagazyn.TabIndex = 23
        Me.GBoxMagazyn.TabStop = False
        Me.GBoxMagazyn.Text = "Magazyn"
        '
        'CboMagazyn
        '
        Me.CboMagazyn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMagazyn.Location = New System.Drawing.Point(29, 51)
        Me.CboMagazyn.Name = "CboMagazyn"
        Me.CboMagazyn.Size = New System.Drawing.Size(302, 24)
        Me.CboMagazyn.TabIndex = 1
        '
        'ChkMagazyn
        '
        Me.ChkMagazyn.Location = New System.Drawing.Point(29, 21)
        Me.ChkMagazyn.Name = "ChkMagazyn"
        Me.ChkMagazyn.Size = New System.Drawing.Size(230, 25)
        Me.ChkMagazyn.TabIndex = 0
        Me.ChkMagazyn.Text = "Magazyn"
        '
        'frmFiltrDokumentyMagazynowe
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(714, 432)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrDokumentyMagazynowe"
        Me.Text = "Kryteria przeglądania - dokumenty magazynowe"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxKontrahent.ResumeLayout(False)
        Me.GBoxOwner.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GBoxRodzajDokumentow.ResumeLayout(False)
        Me.GBoxDataDokumentu.ResumeLayout(False)
        Me.GBoxOkresKsiegowy.ResumeLayout(False)
        Me.GBoxMagazyn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBoxKontrahent As System.Windows.Forms.GroupBox
    Friend WithEvents BtKontrahent As System.Windows.Forms.Button
    Friend WithEvents TxtKontrahent As System.Windows.Forms.Label
    Friend WithEvents ChkKontrahent As System.Windows.Forms.CheckBox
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
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents ChkDataDokumentu As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxOkresKsiegowy As System.Windows.Forms.GroupBox
    Friend WithEvents CboOkresDo As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkresDo As System.Windows.Forms.Label
    Friend WithEvents CboOkresOd As System.Windows.Forms.ComboBox
    Friend WithEvents ChkOkresKsiegowy As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxMagazyn As System.Windows.Forms.GroupBox
    Friend WithEvents CboMagazyn As System.Windows.Forms.ComboBox
    Friend WithEvents ChkMagazyn As System.Windows.Forms.CheckBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
End Class
