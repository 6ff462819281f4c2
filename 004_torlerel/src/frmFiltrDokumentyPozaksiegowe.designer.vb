Partial Class frmFiltrDokumentyPozaksiegowe
    Inherits frmBaseItem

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
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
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
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RbStatusKsiegi As System.Windows.Forms.RadioButton
    Friend WithEvents RbStatusBufor As System.Windows.Forms.RadioButton
    Friend WithEvents ChkStatusDokumentu As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxTypDokumentow As System.Windows.Forms.GroupBox
    Friend WithEvents CboTypDokumentow As System.Windows.Forms.ComboBox
    Friend WithEvents ChkTypDokumentow As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxOwner As System.Windows.Forms.GroupBox
    Friend WithEvents CboOwner As System.Windows.Forms.ComboBox
    Friend WithEvents ChkOwner As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFiltrDokumentyPozaksiegowe))
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxDataDokumentu = New System.Windows.Forms.GroupBox()
        Me.DtDataDo = New PVDtPicker()
        Me.DtDataOd = New PVDtPicker()
        Me.LblDataDo = New System.Windows.Forms.Label()
        Me.ChkDataDokumentu = New System.Windows.Forms.CheckBox()
        Me.GBoxOkresKsiegowy = New System.Windows.Forms.GroupBox()
        Me.CboOkresDo = New System.Windows.Forms.ComboBox()
        Me.LblOkresDo = New System.Windows.Forms.Label()
        Me.CboOkresOd = New System.Windows.Forms.ComboBox()
        Me.ChkOkresKsiegowy = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RbStatusKsiegi = New System.Windows.Forms.RadioButton()
        Me.RbStatusBufor = New System.Windows.Forms.RadioButton()
        Me.ChkStatusDokumentu = New System.Windows.Forms.CheckBox()
        Me.GBoxTypDokumentow = New System.Windows.Forms.GroupBox()
        Me.CboTypDokumentow = New System.Windows.Forms.ComboBox()
        Me.ChkTypDokumentow = New System.Windows.Forms.CheckBox()
        Me.GBoxOwner = New System.Windows.Forms.GroupBox()
        Me.CboOwner = New System.Windows.Forms.ComboBox()
        Me.ChkOwner = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxDataDokumentu.SuspendLayout()
        Me.GBoxOkresKsiegowy.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GBoxTypDokumentow.SuspendLayout()
        Me.GBoxOwner.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.AddRange(New System.Windows.Forms.Control() {Me.GBoxOwner, Me.GBoxDataDokumentu, Me.GBoxOkresKsiegowy, Me.GroupBox3, Me.GBoxTypDokumentow})
        Me.PanelFill.Size = New System.Drawing.Size(586, 279)
        Me.PanelFill.Visible = True
        '
        'ImgListBt
        '
        Me.ImgListBt.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImgListBt.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        '
        'GBoxDataDokumentu
        '
        Me.GBoxDataDokumentu.Controls.AddRange(New System.Windows.Forms.Control() {Me.DtDataDo, Me.DtDataOd, Me.LblDataDo, Me.ChkDataDokumentu})
        Me.GBoxDataDokumentu.Location = New System.Drawing.Point(148, 4)
        Me.GBoxDataDokumentu.Name = "GBoxDataDokumentu"
        Me.GBoxDataDokumentu.Size = New System.Drawing.Size(140, 148)
        Me.GBoxDataDokumentu.TabIndex = 15
        Me.GBoxDataDokumentu.TabStop = False
        Me.GBoxDataDokumentu.Text = "Data dokumentu"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(24, 104)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(88, 20)
        Me.DtDataDo.TabIndex = 4
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(24, 44)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(88, 20)
        Me.DtDataOd.TabIndex = 3
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(24, 88)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(100, 12)
        Me.LblDataDo.TabIndex = 2
        Me.LblDataDo.Text = "Do:"
        '
        'ChkDataDokumentu
        '
        Me.ChkDataDokumentu.Location = New System.Drawing.Point(24, 24)
        Me.ChkDataDokumentu.Name = "ChkDataDokumentu"
        Me.ChkDataDokumentu.Size = New System.Drawing.Size(88, 16)
        Me.ChkDataDokumentu.TabIndex = 0
        Me.ChkDataDokumentu.Text = "Od:"
        '
        'GBoxOkresKsiegowy
        '
        Me.GBoxOkresKsiegowy.Controls.AddRange(New System.Windows.Forms.Control() {Me.CboOkresDo, Me.LblOkresDo, Me.CboOkresOd, Me.ChkOkresKsiegowy})
        Me.GBoxOkresKsiegowy.Location = New System.Drawing.Point(4, 4)
        Me.GBoxOkresKsiegowy.Name = "GBoxOkresKsiegowy"
        Me.GBoxOkresKsiegowy.Size = New System.Drawing.Size(140, 148)
        Me.GBoxOkresKsiegowy.TabIndex = 14
        Me.GBoxOkresKsiegowy.TabStop = False
        Me.GBoxOkresKsiegowy.Text = "Okres księgowy"
        '
        'CboOkresDo
        '
        Me.CboOkresDo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresDo.Location = New System.Drawing.Point(24, 104)
        Me.CboOkresDo.Name = "CboOkresDo"
        Me.CboOkresDo.Size = New System.Drawing.Size(92, 21)
        Me.CboOkresDo.TabIndex = 3
        '
        'LblOkresDo
        '
        Me.LblOkresDo.Location = New System.Drawing.Point(24, 88)
        Me.LblOkresDo.Name = "LblOkresDo"
        Me.LblOkresDo.Size = New System.Drawing.Size(88, 12)
        Me.LblOkresDo.TabIndex = 2
        Me.LblOkresDo.Text = "Do:"
        '
        'CboOkresOd
        '
        Me.CboOkresOd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresOd.Location = New System.Drawing.Point(24, 44)
        Me.CboOkresOd.Name = "CboOkresOd"
        Me.CboOkresOd.Size = New System.Drawing.Size(92, 21)
        Me.CboOkresOd.TabIndex = 1
        '
        'ChkOkresKsiegowy
        '
        Me.ChkOkresKsiegowy.Enabled = False
        Me.ChkOkresKsiegowy.Location = New System.Drawing.Point(24, 24)
        Me.ChkOkresKsiegowy.Name = "ChkOkresKsiegowy"
        Me.ChkOkresKsiegowy.Size = New System.Drawing.Size(100, 16)
        Me.ChkOkresKsiegowy.TabIndex = 0
        Me.ChkOkresKsiegowy.Text = "Od:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.RbStatusKsiegi, Me.RbStatusBufor, Me.ChkStatusDokumentu})
        Me.GroupBox3.Location = New System.Drawing.Point(296, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(284, 148)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Status"
        '
        'RbStatusKsiegi
        '
        Me.RbStatusKsiegi.Location = New System.Drawing.Point(52, 88)
        Me.RbStatusKsiegi.Name = "RbStatusKsiegi"
        Me.RbStatusKsiegi.Size = New System.Drawing.Size(56, 24)
        Me.RbStatusKsiegi.TabIndex = 2
        Me.RbStatusKsiegi.Text = "Księgi"
        '
        'RbStatusBufor
        '
        Me.RbStatusBufor.Checked = True
        Me.RbStatusBufor.Location = New System.Drawing.Point(52, 52)
        Me.RbStatusBufor.Name = "RbStatusBufor"
        Me.RbStatusBufor.Size = New System.Drawing.Size(56, 24)
        Me.RbStatusBufor.TabIndex = 1
        Me.RbStatusBufor.TabStop = True
        Me.RbStatusBufor.Text = "Bufor"
        '
        'ChkStatusDokumentu
        '
        Me.ChkStatusDokumentu.Location = New System.Drawing.Point(24, 24)
        Me.ChkStatusDokumentu.Name = "ChkStatusDokumentu"
        Me.ChkStatusDokumentu.Size = New System.Drawing.Size(116, 16)
        Me.ChkStatusDokumentu.TabIndex = 0
        Me.ChkStatusDokumentu.Text = "Status dokumentu"
        '
        'GBoxTypDokumentow
        '
        Me.GBoxTypDokumentow.Controls.AddRange(New System.Windows.Forms.Control() {Me.CboTypDokumentow, Me.ChkTypDokumentow})
        Me.GBoxTypDokumentow.Location = New System.Drawing.Point(4, 156)
        Me.GBoxTypDokumentow.Name = "GBoxTypDokumentow"
        Me.GBoxTypDokumentow.Size = New System.Drawing.Size(284, 88)
        Me.GBoxTypDokumentow.TabIndex = 16
        Me.GBoxTypDokumentow.TabStop = False
        Me.GBoxTypDokumentow.Text = "Typ dokumentów"
        '
        'CboTypDokumentow
        '
        Me.CboTypDokumentow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypDokumentow.Location = New System.Drawing.Point(24, 44)
        Me.CboTypDokumentow.Name = "CboTypDokumentow"
        Me.CboTypDokumentow.Size = New System.Drawing.Size(240, 21)
        Me.CboTypDokumentow.TabIndex = 1
        '
        'ChkTypDokumentow
        '
        Me.ChkTypDokumentow.Location = New System.Drawing.Point(24, 24)
        Me.ChkTypDokumentow.Name = "ChkTypDokumentow"
        Me.ChkTypDokumentow.Size = New System.Drawing.Size(192, 16)
        Me.ChkTypDokumentow.TabIndex = 0
        Me.ChkTypDokumentow.Text = "Typ dokumentów"
        '
        'GBoxOwner
        '
        Me.GBoxOwner.Controls.AddRange(New System.Windows.Forms.Control() {Me.CboOwner, Me.ChkOwner})
        Me.GBoxOwner.Location = New System.Drawing.Point(296, 156)
        Me.GBoxOwner.Name = "GBoxOwner"
        Me.GBoxOwner.Size = New System.Drawing.Size(284, 88)
        Me.GBoxOwner.TabIndex = 18
        Me.GBoxOwner.TabStop = False
        Me.GBoxOwner.Text = "Dokumenty użytkownika"
        '
        'CboOwner
        '
        Me.CboOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOwner.Location = New System.Drawing.Point(24, 44)
        Me.CboOwner.Name = "CboOwner"
        Me.CboOwner.Size = New System.Drawing.Size(240, 21)
        Me.CboOwner.TabIndex = 1
        '
        'ChkOwner
        '
        Me.ChkOwner.Location = New System.Drawing.Point(24, 24)
        Me.ChkOwner.Name = "ChkOwner"
        Me.ChkOwner.Size = New System.Drawing.Size(192, 16)
        Me.ChkOwner.TabIndex = 0
        Me.ChkOwner.Text = "Użytkownik"
        '
        'frmFiltrDokumentyPozaksiegowe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(586, 279)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelFill})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrDokumentyPozaksiegowe"
        Me.Text = "Dokumenty pozaksięgowe"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxDataDokumentu.ResumeLayout(False)
        Me.GBoxOkresKsiegowy.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GBoxTypDokumentow.ResumeLayout(False)
        Me.GBoxOwner.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
