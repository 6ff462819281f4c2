<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrDokumentyKsiegowe
    Inherits torlerel.frmBaseItem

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrDokumentyKsiegowe))
        Me.GBoxOkresKsiegowy = New System.Windows.Forms.GroupBox()
        Me.CboOkresDo = New System.Windows.Forms.ComboBox()
        Me.LblOkresDo = New System.Windows.Forms.Label()
        Me.CboOkresOd = New System.Windows.Forms.ComboBox()
        Me.ChkOkresKsiegowy = New System.Windows.Forms.CheckBox()
        Me.GBoxDataDokumentu = New System.Windows.Forms.GroupBox()
        Me.DtDataDo = New torlerel.PVDtPicker()
        Me.DtDataOd = New torlerel.PVDtPicker()
        Me.LblDataDo = New System.Windows.Forms.Label()
        Me.ChkDataDokumentu = New System.Windows.Forms.CheckBox()
        Me.GBoxRejestrDokumentow = New System.Windows.Forms.GroupBox()
        Me.CboRejestrDokumentow = New System.Windows.Forms.ComboBox()
        Me.ChkRejestrDokumentow = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RbStatusKsiegi = New System.Windows.Forms.RadioButton()
        Me.RbStatusBufor = New System.Windows.Forms.RadioButton()
        Me.ChkStatusDokumentu = New System.Windows.Forms.CheckBox()
        Me.GBoxOwner = New System.Windows.Forms.GroupBox()
        Me.CboOwner = New System.Windows.Forms.ComboBox()
        Me.ChkOwner = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxOkresKsiegowy.SuspendLayout()
        Me.GBoxDataDokumentu.SuspendLayout()
        Me.GBoxRejestrDokumentow.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GBoxOwner.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxOwner)
        Me.PanelFill.Controls.Add(Me.GroupBox3)
        Me.PanelFill.Controls.Add(Me.GBoxRejestrDokumentow)
        Me.PanelFill.Controls.Add(Me.GBoxDataDokumentu)
        Me.PanelFill.Controls.Add(Me.GBoxOkresKsiegowy)
        Me.PanelFill.Size = New System.Drawing.Size(707, 276)
        '
        'GBoxOkresKsiegowy
        '
        Me.GBoxOkresKsiegowy.Controls.Add(Me.CboOkresDo)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.LblOkresDo)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.CboOkresOd)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.ChkOkresKsiegowy)
        Me.GBoxOkresKsiegowy.Location = New System.Drawing.Point(5, 5)
        Me.GBoxOkresKsiegowy.Name = "GBoxOkresKsiegowy"
        Me.GBoxOkresKsiegowy.Size = New System.Drawing.Size(168, 152)
        Me.GBoxOkresKsiegowy.TabIndex = 0
        Me.GBoxOkresKsiegowy.TabStop = False
        Me.GBoxOkresKsiegowy.Text = "Okres księgowy"
        '
        'CboOkresDo
        '
        Me.CboOkresDo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresDo.Location = New System.Drawing.Point(29, 106)
        Me.CboOkresDo.Name = "CboOkresDo"
        Me.CboOkresDo.Size = New System.Drawing.Size(110, 24)
        Me.CboOkresDo.TabIndex = 3
        '
        'LblOkresDo
        '
        Me.LblOkresDo.Location = New System.Drawing.Point(29, 88)
        Me.LblOkresDo.Name = "LblOkresDo"
        Me.LblOkresDo.Size = New System.Drawing.Size(105, 14)
        Me.LblOkresDo.TabIndex = 2
        Me.LblOkresDo.Text = "Do:"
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
        'GBoxDataDokumentu
        '
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataOd)
        Me.GBoxDataDokumentu.Controls.Add(Me.LblDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.ChkDataDokumentu)
        Me.GBoxDataDokumentu.Location = New System.Drawing.Point(178, 5)
        Me.GBoxDataDokumentu.Name = "GBoxDataDokumentu"
        Me.GBoxDataDokumentu.Size = New System.Drawing.Size(168, 152)
        Me.GBoxDataDokumentu.TabIndex = 1
        Me.GBoxDataDokumentu.TabStop = False
        Me.GBoxDataDokumentu.Text = "Data dokumentu"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(29, 106)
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
        Me.LblDataDo.Location = New System.Drawing.Point(29, 88)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(120, 14)
        Me.LblDataDo.TabIndex = 2
        Me.LblDataDo.Text = "Do:"
        '
        'ChkDataDokumentu
        '
        Me.ChkDataDokumentu.Location = New System.Drawing.Point(29, 28)
        Me.ChkDataDokumentu.Name = "ChkDataDokumentu"
        Me.ChkDataDokumentu.Size = New System.Drawing.Size(105, 18)
        Me.ChkDataDokumentu.TabIndex = 0
        Me.ChkDataDokumentu.Text = "Od:"
        '
        'GBoxRejestrDokumentow
        '
        Me.GBoxRejestrDokumentow.Controls.Add(Me.CboRejestrDokumentow)
        Me.GBoxRejestrDokumentow.Controls.Add(Me.ChkRejestrDokumentow)
        Me.GBoxRejestrDokumentow.Location = New System.Drawing.Point(5, 162)
        Me.GBoxRejestrDokumentow.Name = "GBoxRejestrDokumentow"
        Me.GBoxRejestrDokumentow.Size = New System.Drawing.Size(341, 101)
        Me.GBoxRejestrDokumentow.TabIndex = 2
        Me.GBoxRejestrDokumentow.TabStop = False
        Me.GBoxRejestrDokumentow.Text = "Rejestr dokumentów"
        '
        'CboRejestrDokumentow
        '
        Me.CboRejestrDokumentow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrDokumentow.Location = New System.Drawing.Point(29, 51)
        Me.CboRejestrDokumentow.Name = "CboRejestrDokumentow"
        Me.CboRejestrDokumentow.Size = New System.Drawing.Size(288, 24)
        Me.CboRejestrDokumentow.TabIndex = 1
        '
        'ChkRejestrDokumentow
        '
        Me.ChkRejestrDokumentow.Location = New System.Drawing.Point(29, 28)
        Me.ChkRejestrDokumentow.Name = "ChkRejestrDokumentow"
        Me.ChkRejestrDokumentow.Size = New System.Drawing.Size(230, 18)
        Me.ChkRejestrDokumentow.TabIndex = 0
        Me.ChkRejestrDokumentow.Text = "Rejestr dokumentów"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RbStatusKsiegi)
        Me.GroupBox3.Controls.Add(Me.RbStatusBufor)
        Me.GroupBox3.Controls.Add(Me.ChkStatusDokumentu)
        Me.GroupBox3.Location = New System.Drawing.Point(355, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(341, 152)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Status"
        '
        'RbStatusKsiegi
        '
        Me.RbStatusKsiegi.Location = New System.Drawing.Point(182, 74)
        Me.RbStatusKsiegi.Name = "RbStatusKsiegi"
        Me.RbStatusKsiegi.Size = New System.Drawing.Size(125, 28)
        Me.RbStatusKsiegi.TabIndex = 2
        Me.RbStatusKsiegi.Text = "Księgi"
        '
        'RbStatusBufor
        '
        Me.RbStatusBufor.Checked = True
        Me.RbStatusBufor.Location = New System.Drawing.Point(53, 74)
        Me.RbStatusBufor.Name = "RbStatusBufor"
        Me.RbStatusBufor.Size = New System.Drawing.Size(125, 28)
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
        'GBoxOwner
        '
        Me.GBoxOwner.Controls.Add(Me.CboOwner)
        Me.GBoxOwner.Controls.Add(Me.ChkOwner)
        Me.GBoxOwner.Location = New System.Drawing.Point(355, 162)
        Me.GBoxOwner.Name = "GBoxOwner"
        Me.GBoxOwner.Size = New System.Drawing.Size(341, 101)
        Me.GBoxOwner.TabIndex = 4
        Me.GBoxOwner.TabStop = False
        Me.GBoxOwner.Text = "Dokumenty użytkownika"
        '
        'CboOwner
        '
        Me.CboOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOwner.Location = New System.Drawing.Point(29, 51)
        Me.CboOwner.Name = "CboOwner"
        Me.CboOwner.Size = New System.Drawing.Size(288, 24)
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
        'frmFiltrDokumentyKsiegowe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(707, 313)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrDokumentyKsiegowe"
        Me.Text = "Dokumenty księgowe"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxOkresKsiegowy.ResumeLayout(False)
        Me.GBoxDataDokumentu.ResumeLayout(False)
        Me.GBoxRejestrDokumentow.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GBoxOwner.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBoxOkresKsiegowy As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkOkresKsiegowy As System.Windows.Forms.CheckBox
    Friend WithEvents CboOkresOd As System.Windows.Forms.ComboBox
    Friend WithEvents CboOkresDo As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxDataDokumentu As System.Windows.Forms.GroupBox
    Friend WithEvents ChkDataDokumentu As System.Windows.Forms.CheckBox
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
    Friend WithEvents GBoxRejestrDokumentow As System.Windows.Forms.GroupBox
    Friend WithEvents ChkRejestrDokumentow As System.Windows.Forms.CheckBox
    Friend WithEvents CboRejestrDokumentow As System.Windows.Forms.ComboBox
    Friend WithEvents ChkStatusDokumentu As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxOwner As System.Windows.Forms.GroupBox
    Friend WithEvents CboOwner As System.Windows.Forms.ComboBox
    Friend WithEvents ChkOwner As System.Windows.Forms.CheckBox
    Friend WithEvents LblOkresDo As System.Windows.Forms.Label
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents RbStatusBufor As System.Windows.Forms.RadioButton
    Friend WithEvents RbStatusKsiegi As System.Windows.Forms.RadioButton
End Class
