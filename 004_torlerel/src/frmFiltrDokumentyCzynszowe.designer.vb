<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrDokumentyCzynszowe
    Inherits frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents GBoxOwner As System.Windows.Forms.GroupBox
    Friend WithEvents CboOwner As System.Windows.Forms.ComboBox
    Friend WithEvents ChkOwner As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RbStatusKsiegi As System.Windows.Forms.RadioButton
    Friend WithEvents RbStatusBufor As System.Windows.Forms.RadioButton
    Friend WithEvents ChkStatusDokumentu As System.Windows.Forms.CheckBox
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
    Friend WithEvents GBoxTypDokumentow As System.Windows.Forms.GroupBox
    Friend WithEvents CboTypDokumentow As System.Windows.Forms.ComboBox
    Friend WithEvents ChkTypDokumentow As System.Windows.Forms.CheckBox
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkTypLokalu As System.Windows.Forms.CheckBox
    Friend WithEvents ChkNieruchomosc As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBudynek As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOsiedle As System.Windows.Forms.CheckBox
    Friend WithEvents CboTypLokalu As System.Windows.Forms.ComboBox
    Friend WithEvents CboNieruchomosc As System.Windows.Forms.ComboBox
    Friend WithEvents CboBudynek As System.Windows.Forms.ComboBox
    Friend WithEvents CboOsiedle As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxLokal As System.Windows.Forms.GroupBox
    Friend WithEvents ChkLokal As System.Windows.Forms.CheckBox
    Friend WithEvents TxtLokal As System.Windows.Forms.Label
    Friend WithEvents BtLokal As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents GBoxPlatnik As System.Windows.Forms.GroupBox
    Friend WithEvents BtPlatnik As System.Windows.Forms.Button
    Friend WithEvents TxtPlatnik As System.Windows.Forms.Label
    Friend WithEvents ChkPlatnik As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxWlasciciel As System.Windows.Forms.GroupBox
    Friend WithEvents BtWlasciciel As System.Windows.Forms.Button
    Friend WithEvents TxtWlasciciel As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbEmailSendOplatyPlatnikNie As System.Windows.Forms.RadioButton
    Friend WithEvents RbEmailSendOplatyPlatnikTak As System.Windows.Forms.RadioButton
    Friend WithEvents ChkEmailSendOplatyPlatnik As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RbKsefNie As System.Windows.Forms.RadioButton
    Friend WithEvents RbKsefTak As System.Windows.Forms.RadioButton
    Friend WithEvents ChkKsef As System.Windows.Forms.CheckBox
    Friend WithEvents ChkWlasciciel As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrDokumentyCzynszowe))
        Me.GBoxOwner = New System.Windows.Forms.GroupBox()
        Me.CboOwner = New System.Windows.Forms.ComboBox()
        Me.ChkOwner = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RbStatusKsiegi = New System.Windows.Forms.RadioButton()
        Me.RbStatusBufor = New System.Windows.Forms.RadioButton()
        Me.ChkStatusDokumentu = New System.Windows.Forms.CheckBox()
        Me.GBoxTypDokumentow = New System.Windows.Forms.GroupBox()
        Me.CboTypDokumentow = New System.Windows.Forms.ComboBox()
        Me.ChkTypDokumentow = New System.Windows.Forms.CheckBox()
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
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.ChkTypLokalu = New System.Windows.Forms.CheckBox()
        Me.ChkNieruchomosc = New System.Windows.Forms.CheckBox()
        Me.ChkBudynek = New System.Windows.Forms.CheckBox()
        Me.ChkOsiedle = New System.Windows.Forms.CheckBox()
        Me.CboTypLokalu = New System.Windows.Forms.ComboBox()
        Me.CboNieruchomosc = New System.Windows.Forms.ComboBox()
        Me.CboBudynek = New System.Windows.Forms.ComboBox()
        Me.CboOsiedle = New System.Windows.Forms.ComboBox()
        Me.GBoxLokal = New System.Windows.Forms.GroupBox()
        Me.BtLokal = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtLokal = New System.Windows.Forms.Label()
        Me.ChkLokal = New System.Windows.Forms.CheckBox()
        Me.GBoxPlatnik = New System.Windows.Forms.GroupBox()
        Me.BtPlatnik = New System.Windows.Forms.Button()
        Me.TxtPlatnik = New System.Windows.Forms.Label()
        Me.ChkPlatnik = New System.Windows.Forms.CheckBox()
        Me.GBoxWlasciciel = New System.Windows.Forms.GroupBox()
        Me.BtWlasciciel = New System.Windows.Forms.Button()
        Me.TxtWlasciciel = New System.Windows.Forms.Label()
        Me.ChkWlasciciel = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbEmailSendOplatyPlatnikNie = New System.Windows.Forms.RadioButton()
        Me.RbEmailSendOplatyPlatnikTak = New System.Windows.Forms.RadioButton()
        Me.ChkEmailSendOplatyPlatnik = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RbKsefNie = New System.Windows.Forms.RadioButton()
        Me.RbKsefTak = New System.Windows.Forms.RadioButton()
        Me.ChkKsef = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout
        Me.GBoxOwner.SuspendLayout
        Me.GroupBox3.SuspendLayout
        Me.GBoxTypDokumentow.SuspendLayout
        Me.GBoxDataDokumentu.SuspendLayout
        Me.GBoxOkresKsiegowy.SuspendLayout
        Me.GBox01.SuspendLayout
        Me.GBoxLokal.SuspendLayout
        Me.GBoxPlatnik.SuspendLayout
        Me.GBoxWlasciciel.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.SuspendLayout
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox2)
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Controls.Add(Me.GBoxWlasciciel)
        Me.PanelFill.Controls.Add(Me.GBoxPlatnik)
        Me.PanelFill.Controls.Add(Me.GBoxLokal)
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Controls.Add(Me.GBoxOwner)
        Me.PanelFill.Controls.Add(Me.GroupBox3)
        Me.PanelFill.Controls.Add(Me.GBoxTypDokumentow)
        Me.PanelFill.Controls.Add(Me.GBoxDataDokumentu)
        Me.PanelFill.Controls.Add(Me.GBoxOkresKsiegowy)
        Me.PanelFill.Size = New System.Drawing.Size(717, 563)
        '
        'GBoxOwner
        '
        Me.GBoxOwner.Controls.Add(Me.CboOwner)
        Me.GBoxOwner.Controls.Add(Me.ChkOwner)
        Me.GBoxOwner.Location = New System.Drawing.Point(355, 180)
        Me.GBoxOwner.Name = "GBoxOwner"
        Me.GBoxOwner.Size = New System.Drawing.Size(355, 102)
        Me.GBoxOwner.TabIndex = 9
        Me.GBoxOwner.TabStop = false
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
        Me.ChkOwner.Location = New System.Drawing.Point(29, 28)
        Me.ChkOwner.Name = "ChkOwner"
        Me.ChkOwner.Size = New System.Drawing.Size(230, 18)
        Me.ChkOwner.TabIndex = 0
        Me.ChkOwner.Text = "Użytkownik"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RbStatusKsiegi)
        Me.GroupBox3.Controls.Add(Me.RbStatusBufor)
        Me.GroupBox3.Controls.Add(Me.ChkStatusDokumentu)
        Me.GroupBox3.Location = New System.Drawing.Point(355, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(355, 64)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = false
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
        Me.RbStatusBufor.Checked = true
        Me.RbStatusBufor.Location = New System.Drawing.Point(197, 23)
        Me.RbStatusBufor.Name = "RbStatusBufor"
        Me.RbStatusBufor.Size = New System.Drawing.Size(67, 28)
        Me.RbStatusBufor.TabIndex = 1
        Me.RbStatusBufor.TabStop = true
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
        'GBoxTypDokumentow
        '
        Me.GBoxTypDokumentow.Controls.Add(Me.CboTypDokumentow)
        Me.GBoxTypDokumentow.Controls.Add(Me.ChkTypDokumentow)
        Me.GBoxTypDokumentow.Location = New System.Drawing.Point(5, 180)
        Me.GBoxTypDokumentow.Name = "GBoxTypDokumentow"
        Me.GBoxTypDokumentow.Size = New System.Drawing.Size(341, 102)
        Me.GBoxTypDokumentow.TabIndex = 7
        Me.GBoxTypDokumentow.TabStop = false
        Me.GBoxTypDokumentow.Text = "Typ dokumentów"
        '
        'CboTypDokumentow
        '
        Me.CboTypDokumentow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypDokumentow.Location = New System.Drawing.Point(29, 51)
        Me.CboTypDokumentow.Name = "CboTypDokumentow"
        Me.CboTypDokumentow.Size = New System.Drawing.Size(288, 24)
        Me.CboTypDokumentow.TabIndex = 1
        '
        'ChkTypDokumentow
        '
        Me.ChkTypDokumentow.Location = New System.Drawing.Point(29, 28)
        Me.ChkTypDokumentow.Name = "ChkTypDokumentow"
        Me.ChkTypDokumentow.Size = New System.Drawing.Size(230, 18)
        Me.ChkTypDokumentow.TabIndex = 0
        Me.ChkTypDokumentow.Text = "Typ dokumentów"
        '
        'GBoxDataDokumentu
        '
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataOd)
        Me.GBoxDataDokumentu.Controls.Add(Me.LblDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.ChkDataDokumentu)
        Me.GBoxDataDokumentu.Location = New System.Drawing.Point(178, 5)
        Me.GBoxDataDokumentu.Name = "GBoxDataDokumentu"
        Me.GBoxDataDokumentu.Size = New System.Drawing.Size(168, 170)
        Me.GBoxDataDokumentu.TabIndex = 6
        Me.GBoxDataDokumentu.TabStop = false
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
        Me.GBoxOkresKsiegowy.Location = New System.Drawing.Point(5, 5)
        Me.GBoxOkresKsiegowy.Name = "GBoxOkresKsiegowy"
        Me.GBoxOkresKsiegowy.Size = New System.Drawing.Size(168, 170)
        Me.GBoxOkresKsiegowy.TabIndex = 5
        Me.GBoxOkresKsiegowy.TabStop = false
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
        Me.ChkOkresKsiegowy.Enabled = false
        Me.ChkOkresKsiegowy.Location = New System.Drawing.Point(29, 28)
        Me.ChkOkresKsiegowy.Name = "ChkOkresKsiegowy"
        Me.ChkOkresKsiegowy.Size = New System.Drawing.Size(120, 18)
        Me.ChkOkresKsiegowy.TabIndex = 0
        Me.ChkOkresKsiegowy.Text = "Od:"
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.ChkTypLokalu)
        Me.GBox01.Controls.Add(Me.ChkNieruchomosc)
        Me.GBox01.Controls.Add(Me.ChkBudynek)
        Me.GBox01.Controls.Add(Me.ChkOsiedle)
        Me.GBox01.Controls.Add(Me.CboTypLokalu)
        Me.GBox01.Controls.Add(Me.CboNieruchomosc)
        Me.GBox01.Controls.Add(Me.CboBudynek)
        Me.GBox01.Controls.Add(Me.CboOsiedle)
        Me.GBox01.Location = New System.Drawing.Point(5, 282)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(705, 92)
        Me.GBox01.TabIndex = 10
        Me.GBox01.TabStop = false
        Me.GBox01.Text = "Zakres"
        '
        'ChkTypLokalu
        '
        Me.ChkTypLokalu.Location = New System.Drawing.Point(538, 23)
        Me.ChkTypLokalu.Name = "ChkTypLokalu"
        Me.ChkTypLokalu.Size = New System.Drawing.Size(124, 23)
        Me.ChkTypLokalu.TabIndex = 6
        Me.ChkTypLokalu.Text = "Rodzaj lokalu"
        '
        'ChkNieruchomosc
        '
        Me.ChkNieruchomosc.Location = New System.Drawing.Point(350, 23)
        Me.ChkNieruchomosc.Name = "ChkNieruchomosc"
        Me.ChkNieruchomosc.Size = New System.Drawing.Size(154, 23)
        Me.ChkNieruchomosc.TabIndex = 4
        Me.ChkNieruchomosc.Text = "Nieruchomość"
        '
        'ChkBudynek
        '
        Me.ChkBudynek.Location = New System.Drawing.Point(173, 23)
        Me.ChkBudynek.Name = "ChkBudynek"
        Me.ChkBudynek.Size = New System.Drawing.Size(125, 23)
        Me.ChkBudynek.TabIndex = 2
        Me.ChkBudynek.Text = "Budynek"
        '
        'ChkOsiedle
        '
        Me.ChkOsiedle.Location = New System.Drawing.Point(14, 23)
        Me.ChkOsiedle.Name = "ChkOsiedle"
        Me.ChkOsiedle.Size = New System.Drawing.Size(125, 23)
        Me.ChkOsiedle.TabIndex = 0
        Me.ChkOsiedle.Text = "Osiedle"
        '
        'CboTypLokalu
        '
        Me.CboTypLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypLokalu.Location = New System.Drawing.Point(538, 46)
        Me.CboTypLokalu.Name = "CboTypLokalu"
        Me.CboTypLokalu.Size = New System.Drawing.Size(145, 24)
        Me.CboTypLokalu.TabIndex = 7
        '
        'CboNieruchomosc
        '
        Me.CboNieruchomosc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboNieruchomosc.DropDownWidth = 200
        Me.CboNieruchomosc.Location = New System.Drawing.Point(350, 46)
        Me.CboNieruchomosc.Name = "CboNieruchomosc"
        Me.CboNieruchomosc.Size = New System.Drawing.Size(174, 24)
        Me.CboNieruchomosc.TabIndex = 5
        '
        'CboBudynek
        '
        Me.CboBudynek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBudynek.DropDownWidth = 200
        Me.CboBudynek.Location = New System.Drawing.Point(173, 46)
        Me.CboBudynek.Name = "CboBudynek"
        Me.CboBudynek.Size = New System.Drawing.Size(168, 24)
        Me.CboBudynek.TabIndex = 3
        '
        'CboOsiedle
        '
        Me.CboOsiedle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOsiedle.DropDownWidth = 200
        Me.CboOsiedle.Location = New System.Drawing.Point(14, 46)
        Me.CboOsiedle.Name = "CboOsiedle"
        Me.CboOsiedle.Size = New System.Drawing.Size(146, 24)
        Me.CboOsiedle.TabIndex = 1
        '
        'GBoxLokal
        '
        Me.GBoxLokal.Controls.Add(Me.BtLokal)
        Me.GBoxLokal.Controls.Add(Me.TxtLokal)
        Me.GBoxLokal.Controls.Add(Me.ChkLokal)
        Me.GBoxLokal.Location = New System.Drawing.Point(355, 74)
        Me.GBoxLokal.Name = "GBoxLokal"
        Me.GBoxLokal.Size = New System.Drawing.Size(355, 101)
        Me.GBoxLokal.TabIndex = 11
        Me.GBoxLokal.TabStop = false
        Me.GBoxLokal.Text = "Lokal"
        '
        'BtLokal
        '
        Me.BtLokal.ImageIndex = 0
        Me.BtLokal.ImageList = Me.ImgListBt
        Me.BtLokal.Location = New System.Drawing.Point(298, 51)
        Me.BtLokal.Name = "BtLokal"
        Me.BtLokal.Size = New System.Drawing.Size(28, 26)
        Me.BtLokal.TabIndex = 2
        Me.BtLokal.Tag = "LOKAL"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'TxtLokal
        '
        Me.TxtLokal.BackColor = System.Drawing.SystemColors.Window
        Me.TxtLokal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtLokal.Location = New System.Drawing.Point(29, 51)
        Me.TxtLokal.Name = "TxtLokal"
        Me.TxtLokal.Size = New System.Drawing.Size(264, 23)
        Me.TxtLokal.TabIndex = 1
        Me.TxtLokal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkLokal
        '
        Me.ChkLokal.Location = New System.Drawing.Point(29, 28)
        Me.ChkLokal.Name = "ChkLokal"
        Me.ChkLokal.Size = New System.Drawing.Size(230, 18)
        Me.ChkLokal.TabIndex = 0
        Me.ChkLokal.Text = "Lokal"
        '
        'GBoxPlatnik
        '
        Me.GBoxPlatnik.Controls.Add(Me.BtPlatnik)
        Me.GBoxPlatnik.Controls.Add(Me.TxtPlatnik)
        Me.GBoxPlatnik.Controls.Add(Me.ChkPlatnik)
        Me.GBoxPlatnik.Location = New System.Drawing.Point(5, 378)
        Me.GBoxPlatnik.Name = "GBoxPlatnik"
        Me.GBoxPlatnik.Size = New System.Drawing.Size(341, 102)
        Me.GBoxPlatnik.TabIndex = 12
        Me.GBoxPlatnik.TabStop = false
        Me.GBoxPlatnik.Text = "Płatnik"
        '
        'BtPlatnik
        '
        Me.BtPlatnik.ImageIndex = 0
        Me.BtPlatnik.ImageList = Me.ImgListBt
        Me.BtPlatnik.Location = New System.Drawing.Point(298, 51)
        Me.BtPlatnik.Name = "BtPlatnik"
        Me.BtPlatnik.Size = New System.Drawing.Size(28, 26)
        Me.BtPlatnik.TabIndex = 2
        Me.BtPlatnik.Tag = "PLATNIK"
        '
        'TxtPlatnik
        '
        Me.TxtPlatnik.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPlatnik.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtPlatnik.Location = New System.Drawing.Point(29, 51)
        Me.TxtPlatnik.Name = "TxtPlatnik"
        Me.TxtPlatnik.Size = New System.Drawing.Size(264, 23)
        Me.TxtPlatnik.TabIndex = 1
        Me.TxtPlatnik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkPlatnik
        '
        Me.ChkPlatnik.Location = New System.Drawing.Point(29, 28)
        Me.ChkPlatnik.Name = "ChkPlatnik"
        Me.ChkPlatnik.Size = New System.Drawing.Size(230, 18)
        Me.ChkPlatnik.TabIndex = 0
        Me.ChkPlatnik.Text = "Płatnik"
        '
        'GBoxWlasciciel
        '
        Me.GBoxWlasciciel.Controls.Add(Me.BtWlasciciel)
        Me.GBoxWlasciciel.Controls.Add(Me.TxtWlasciciel)
        Me.GBoxWlasciciel.Controls.Add(Me.ChkWlasciciel)
        Me.GBoxWlasciciel.Location = New System.Drawing.Point(355, 378)
        Me.GBoxWlasciciel.Name = "GBoxWlasciciel"
        Me.GBoxWlasciciel.Size = New System.Drawing.Size(355, 102)
        Me.GBoxWlasciciel.TabIndex = 13
        Me.GBoxWlasciciel.TabStop = false
        Me.GBoxWlasciciel.Text = "Właściciel"
        '
        'BtWlasciciel
        '
        Me.BtWlasciciel.ImageIndex = 0
        Me.BtWlasciciel.ImageList = Me.ImgListBt
        Me.BtWlasciciel.Location = New System.Drawing.Point(298, 51)
        Me.BtWlasciciel.Name = "BtWlasciciel"
        Me.BtWlasciciel.Size = New System.Drawing.Size(28, 26)
        Me.BtWlasciciel.TabIndex = 2
        Me.BtWlasciciel.Tag = "WLASCICIEL"
        '
        'TxtWlasciciel
        '
        Me.TxtWlasciciel.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWlasciciel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtWlasciciel.Location = New System.Drawing.Point(29, 51)
        Me.TxtWlasciciel.Name = "TxtWlasciciel"
        Me.TxtWlasciciel.Size = New System.Drawing.Size(264, 23)
        Me.TxtWlasciciel.TabIndex = 1
        Me.TxtWlasciciel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkWlasciciel
        '
        Me.ChkWlasciciel.Location = New System.Drawing.Point(29, 28)
        Me.ChkWlasciciel.Name = "ChkWlasciciel"
        Me.ChkWlasciciel.Size = New System.Drawing.Size(230, 18)
        Me.ChkWlasciciel.TabIndex = 0
        Me.ChkWlasciciel.Text = "Właściciel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbEmailSendOplatyPlatnikNie)
        Me.GroupBox1.Controls.Add(Me.RbEmailSendOplatyPlatnikTak)
        Me.GroupBox1.Controls.Add(Me.ChkEmailSendOplatyPlatnik)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 486)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(341, 64)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Odbiorcy: e-mail / wydruki"
        '
        'RbEmailSendOplatyPlatnikNie
        '
        Me.RbEmailSendOplatyPlatnikNie.AutoSize = true
        Me.RbEmailSendOplatyPlatnikNie.Location = New System.Drawing.Point(240, 27)
        Me.RbEmailSendOplatyPlatnikNie.Name = "RbEmailSendOplatyPlatnikNie"
        Me.RbEmailSendOplatyPlatnikNie.Size = New System.Drawing.Size(77, 20)
        Me.RbEmailSendOplatyPlatnikNie.TabIndex = 2
        Me.RbEmailSendOplatyPlatnikNie.Text = "Wydruki"
        '
        'RbEmailSendOplatyPlatnikTak
        '
        Me.RbEmailSendOplatyPlatnikTak.AutoSize = true
        Me.RbEmailSendOplatyPlatnikTak.Checked = true
        Me.RbEmailSendOplatyPlatnikTak.Location = New System.Drawing.Point(151, 28)
        Me.RbEmailSendOplatyPlatnikTak.Name = "RbEmailSendOplatyPlatnikTak"
        Me.RbEmailSendOplatyPlatnikTak.Size = New System.Drawing.Size(66, 20)
        Me.RbEmailSendOplatyPlatnikTak.TabIndex = 1
        Me.RbEmailSendOplatyPlatnikTak.TabStop = true
        Me.RbEmailSendOplatyPlatnikTak.Text = "E-mail"
        '
        'ChkEmailSendOplatyPlatnik
        '
        Me.ChkEmailSendOplatyPlatnik.AutoSize = true
        Me.ChkEmailSendOplatyPlatnik.Location = New System.Drawing.Point(29, 28)
        Me.ChkEmailSendOplatyPlatnik.Name = "ChkEmailSendOplatyPlatnik"
        Me.ChkEmailSendOplatyPlatnik.Size = New System.Drawing.Size(84, 20)
        Me.ChkEmailSendOplatyPlatnik.TabIndex = 0
        Me.ChkEmailSendOplatyPlatnik.Text = "Odbiorcy"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RbKsefNie)
        Me.GroupBox2.Controls.Add(Me.RbKsefTak)
        Me.GroupBox2.Controls.Add(Me.ChkKsef)
        Me.GroupBox2.Location = New System.Drawing.Point(355, 486)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(355, 64)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "Dokumenty podlegające Ksef"
        '
        'RbKsefNie
        '
        Me.RbKsefNie.AutoSize = true
        Me.RbKsefNie.Location = New System.Drawing.Point(271, 28)
        Me.RbKsefNie.Name = "RbKsefNie"
        Me.RbKsefNie.Size = New System.Drawing.Size(49, 20)
        Me.RbKsefNie.TabIndex = 2
        Me.RbKsefNie.Text = "Nie"
        '
        'RbKsefTak
        '
        Me.RbKsefTak.AutoSize = true
        Me.RbKsefTak.Checked = true
        Me.RbKsefTak.Location = New System.Drawing.Point(170, 28)
        Me.RbKsefTak.Name = "RbKsefTak"
        Me.RbKsefTak.Size = New System.Drawing.Size(52, 20)
        Me.RbKsefTak.TabIndex = 1
        Me.RbKsefTak.TabStop = true
        Me.RbKsefTak.Text = "Tak"
        '
        'ChkKsef
        '
        Me.ChkKsef.AutoSize = true
        Me.ChkKsef.Location = New System.Drawing.Point(29, 28)
        Me.ChkKsef.Name = "ChkKsef"
        Me.ChkKsef.Size = New System.Drawing.Size(86, 20)
        Me.ChkKsef.TabIndex = 0
        Me.ChkKsef.Text = "Dok. Ksef"
        '
        'frmFiltrDokumentyCzynszowe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(717, 600)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmFiltrDokumentyCzynszowe"
        Me.Text = "Dokumenty czynszowe"
        Me.PanelFill.ResumeLayout(false)
        Me.GBoxOwner.ResumeLayout(false)
        Me.GroupBox3.ResumeLayout(false)
        Me.GBoxTypDokumentow.ResumeLayout(false)
        Me.GBoxDataDokumentu.ResumeLayout(false)
        Me.GBoxOkresKsiegowy.ResumeLayout(false)
        Me.GBox01.ResumeLayout(false)
        Me.GBoxLokal.ResumeLayout(false)
        Me.GBoxPlatnik.ResumeLayout(false)
        Me.GBoxWlasciciel.ResumeLayout(false)
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.ResumeLayout(false)

End Sub
End Class
