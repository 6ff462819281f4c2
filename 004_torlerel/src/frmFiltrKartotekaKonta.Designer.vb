<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrKartotekaKonta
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

    Friend WithEvents GBoxKonto As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxOkresKsiegowy As System.Windows.Forms.GroupBox
    Friend WithEvents CboOkresDo As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkresDo As System.Windows.Forms.Label
    Friend WithEvents CboOkresOd As System.Windows.Forms.ComboBox
    Friend WithEvents TxtNrKonta As System.Windows.Forms.TextBox
    Friend WithEvents TxtNazwaKonta As System.Windows.Forms.Label
    Friend WithEvents BtPlanKont As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents RbOkres As System.Windows.Forms.RadioButton
    Friend WithEvents GBoxGrupowanie As System.Windows.Forms.GroupBox
    Friend WithEvents RbTypOkresy As System.Windows.Forms.RadioButton
    Friend WithEvents RbTypZapisy As System.Windows.Forms.RadioButton
    Friend WithEvents RbTypDokumenty As System.Windows.Forms.RadioButton
    Friend WithEvents RbData As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrKartotekaKonta))
        Me.GBoxKonto = New System.Windows.Forms.GroupBox()
        Me.BtPlanKont = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtNrKonta = New System.Windows.Forms.TextBox()
        Me.TxtNazwaKonta = New System.Windows.Forms.Label()
        Me.GBoxOkresKsiegowy = New System.Windows.Forms.GroupBox()
        Me.DtDataDo = New torlerel.PVDtPicker()
        Me.DtDataOd = New torlerel.PVDtPicker()
        Me.LblDataDo = New System.Windows.Forms.Label()
        Me.RbData = New System.Windows.Forms.RadioButton()
        Me.RbOkres = New System.Windows.Forms.RadioButton()
        Me.CboOkresDo = New System.Windows.Forms.ComboBox()
        Me.LblOkresDo = New System.Windows.Forms.Label()
        Me.CboOkresOd = New System.Windows.Forms.ComboBox()
        Me.GBoxGrupowanie = New System.Windows.Forms.GroupBox()
        Me.RbTypOkresy = New System.Windows.Forms.RadioButton()
        Me.RbTypZapisy = New System.Windows.Forms.RadioButton()
        Me.RbTypDokumenty = New System.Windows.Forms.RadioButton()
        Me.PanelFill.SuspendLayout()
        Me.GBoxKonto.SuspendLayout()
        Me.GBoxOkresKsiegowy.SuspendLayout()
        Me.GBoxGrupowanie.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxGrupowanie)
        Me.PanelFill.Controls.Add(Me.GBoxOkresKsiegowy)
        Me.PanelFill.Controls.Add(Me.GBoxKonto)
        Me.PanelFill.Size = New System.Drawing.Size(628, 309)
        '
        'GBoxKonto
        '
        Me.GBoxKonto.Controls.Add(Me.BtPlanKont)
        Me.GBoxKonto.Controls.Add(Me.TxtNrKonta)
        Me.GBoxKonto.Controls.Add(Me.TxtNazwaKonta)
        Me.GBoxKonto.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxKonto.Location = New System.Drawing.Point(0, 0)
        Me.GBoxKonto.Name = "GBoxKonto"
        Me.GBoxKonto.Size = New System.Drawing.Size(628, 115)
        Me.GBoxKonto.TabIndex = 2
        Me.GBoxKonto.TabStop = False
        Me.GBoxKonto.Text = "Konto księgowe"
        '
        'BtPlanKont
        '
        Me.BtPlanKont.ImageIndex = 0
        Me.BtPlanKont.ImageList = Me.ImgListBt
        Me.BtPlanKont.Location = New System.Drawing.Point(562, 51)
        Me.BtPlanKont.Name = "BtPlanKont"
        Me.BtPlanKont.Size = New System.Drawing.Size(28, 23)
        Me.BtPlanKont.TabIndex = 2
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
        '
        'TxtNazwaKonta
        '
        Me.TxtNazwaKonta.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwaKonta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNazwaKonta.Location = New System.Drawing.Point(178, 51)
        Me.TxtNazwaKonta.Name = "TxtNazwaKonta"
        Me.TxtNazwaKonta.Size = New System.Drawing.Size(379, 23)
        Me.TxtNazwaKonta.TabIndex = 1
        Me.TxtNazwaKonta.Text = "Nazwa konta"
        Me.TxtNazwaKonta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GBoxOkresKsiegowy
        '
        Me.GBoxOkresKsiegowy.Controls.Add(Me.DtDataDo)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.DtDataOd)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.LblDataDo)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.RbData)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.RbOkres)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.CboOkresDo)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.LblOkresDo)
        Me.GBoxOkresKsiegowy.Controls.Add(Me.CboOkresOd)
        Me.GBoxOkresKsiegowy.Dock = System.Windows.Forms.DockStyle.Left
        Me.GBoxOkresKsiegowy.Location = New System.Drawing.Point(0, 115)
        Me.GBoxOkresKsiegowy.Name = "GBoxOkresKsiegowy"
        Me.GBoxOkresKsiegowy.Size = New System.Drawing.Size(336, 194)
        Me.GBoxOkresKsiegowy.TabIndex = 3
        Me.GBoxOkresKsiegowy.TabStop = False
        Me.GBoxOkresKsiegowy.Text = "Okres "
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(192, 106)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(106, 22)
        Me.DtDataDo.TabIndex = 8
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(192, 51)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(106, 22)
        Me.DtDataOd.TabIndex = 7
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(192, 88)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(120, 14)
        Me.LblDataDo.TabIndex = 6
        Me.LblDataDo.Text = "Do:"
        '
        'RbData
        '
        Me.RbData.Location = New System.Drawing.Point(192, 28)
        Me.RbData.Name = "RbData"
        Me.RbData.Size = New System.Drawing.Size(130, 18)
        Me.RbData.TabIndex = 6
        Me.RbData.Text = "Data dok. od:"
        '
        'RbOkres
        '
        Me.RbOkres.Location = New System.Drawing.Point(29, 28)
        Me.RbOkres.Name = "RbOkres"
        Me.RbOkres.Size = New System.Drawing.Size(105, 18)
        Me.RbOkres.TabIndex = 3
        Me.RbOkres.Text = "Okres od:"
        '
        'CboOkresDo
        '
        Me.CboOkresDo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresDo.Location = New System.Drawing.Point(29, 106)
        Me.CboOkresDo.Name = "CboOkresDo"
        Me.CboOkresDo.Size = New System.Drawing.Size(110, 24)
        Me.CboOkresDo.TabIndex = 5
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
        Me.CboOkresOd.TabIndex = 4
        '
        'GBoxGrupowanie
        '
        Me.GBoxGrupowanie.Controls.Add(Me.RbTypOkresy)
        Me.GBoxGrupowanie.Controls.Add(Me.RbTypZapisy)
        Me.GBoxGrupowanie.Controls.Add(Me.RbTypDokumenty)
        Me.GBoxGrupowanie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxGrupowanie.Location = New System.Drawing.Point(336, 115)
        Me.GBoxGrupowanie.Name = "GBoxGrupowanie"
        Me.GBoxGrupowanie.Size = New System.Drawing.Size(292, 194)
        Me.GBoxGrupowanie.TabIndex = 5
        Me.GBoxGrupowanie.TabStop = False
        Me.GBoxGrupowanie.Text = "Sposób grupowania"
        '
        'RbTypOkresy
        '
        Me.RbTypOkresy.Location = New System.Drawing.Point(58, 111)
        Me.RbTypOkresy.Name = "RbTypOkresy"
        Me.RbTypOkresy.Size = New System.Drawing.Size(182, 27)
        Me.RbTypOkresy.TabIndex = 11
        Me.RbTypOkresy.Text = "Wg okresów księgowych"
        '
        'RbTypZapisy
        '
        Me.RbTypZapisy.Location = New System.Drawing.Point(58, 69)
        Me.RbTypZapisy.Name = "RbTypZapisy"
        Me.RbTypZapisy.Size = New System.Drawing.Size(168, 28)
        Me.RbTypZapisy.TabIndex = 10
        Me.RbTypZapisy.Text = "Wg zapisów"
        '
        'RbTypDokumenty
        '
        Me.RbTypDokumenty.Checked = True
        Me.RbTypDokumenty.Location = New System.Drawing.Point(58, 32)
        Me.RbTypDokumenty.Name = "RbTypDokumenty"
        Me.RbTypDokumenty.Size = New System.Drawing.Size(172, 28)
        Me.RbTypDokumenty.TabIndex = 9
        Me.RbTypDokumenty.TabStop = True
        Me.RbTypDokumenty.Text = "Wg dokumentów"
        '
        'frmFiltrKartotekaKonta
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(628, 352)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrKartotekaKonta"
        Me.Text = "Kryteria - kartoteka konta"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxKonto.ResumeLayout(False)
        Me.GBoxKonto.PerformLayout()
        Me.GBoxOkresKsiegowy.ResumeLayout(False)
        Me.GBoxGrupowanie.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
