<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrKartotekaKontaPoza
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
    Friend WithEvents GBoxGrupowanie As System.Windows.Forms.GroupBox
    Friend WithEvents RbTypOkresy As System.Windows.Forms.RadioButton
    Friend WithEvents RbTypZapisy As System.Windows.Forms.RadioButton
    Friend WithEvents RbTypDokumenty As System.Windows.Forms.RadioButton
    Friend WithEvents GBoxOkresKsiegowy As System.Windows.Forms.GroupBox
    Friend WithEvents CboOkresDo As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkresDo As System.Windows.Forms.Label
    Friend WithEvents CboOkresOd As System.Windows.Forms.ComboBox
    Friend WithEvents ChkOkresKsiegowy As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxKonto As System.Windows.Forms.GroupBox
    Friend WithEvents BtPlanKont As System.Windows.Forms.Button
    Friend WithEvents TxtNrKonta As System.Windows.Forms.TextBox
    Friend WithEvents TxtNazwaKonta As System.Windows.Forms.Label
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFiltrKartotekaKontaPoza))
        Me.GBoxGrupowanie = New System.Windows.Forms.GroupBox()
        Me.RbTypOkresy = New System.Windows.Forms.RadioButton()
        Me.RbTypZapisy = New System.Windows.Forms.RadioButton()
        Me.RbTypDokumenty = New System.Windows.Forms.RadioButton()
        Me.GBoxOkresKsiegowy = New System.Windows.Forms.GroupBox()
        Me.CboOkresDo = New System.Windows.Forms.ComboBox()
        Me.LblOkresDo = New System.Windows.Forms.Label()
        Me.CboOkresOd = New System.Windows.Forms.ComboBox()
        Me.ChkOkresKsiegowy = New System.Windows.Forms.CheckBox()
        Me.GBoxKonto = New System.Windows.Forms.GroupBox()
        Me.BtPlanKont = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtNrKonta = New System.Windows.Forms.TextBox()
        Me.TxtNazwaKonta = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBoxGrupowanie.SuspendLayout()
        Me.GBoxOkresKsiegowy.SuspendLayout()
        Me.GBoxKonto.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.AddRange(New System.Windows.Forms.Control() {Me.GBoxGrupowanie, Me.GBoxOkresKsiegowy, Me.GBoxKonto})
        Me.PanelFill.Size = New System.Drawing.Size(466, 275)
        Me.PanelFill.Visible = True
        '
        'GBoxGrupowanie
        '
        Me.GBoxGrupowanie.Controls.AddRange(New System.Windows.Forms.Control() {Me.RbTypOkresy, Me.RbTypZapisy, Me.RbTypDokumenty})
        Me.GBoxGrupowanie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxGrupowanie.Location = New System.Drawing.Point(140, 100)
        Me.GBoxGrupowanie.Name = "GBoxGrupowanie"
        Me.GBoxGrupowanie.Size = New System.Drawing.Size(326, 142)
        Me.GBoxGrupowanie.TabIndex = 7
        Me.GBoxGrupowanie.TabStop = False
        Me.GBoxGrupowanie.Text = "Sposób grupowania"
        '
        'RbTypOkresy
        '
        Me.RbTypOkresy.Location = New System.Drawing.Point(48, 96)
        Me.RbTypOkresy.Name = "RbTypOkresy"
        Me.RbTypOkresy.Size = New System.Drawing.Size(196, 24)
        Me.RbTypOkresy.TabIndex = 2
        Me.RbTypOkresy.Text = "Wg okresów księgowych"
        '
        'RbTypZapisy
        '
        Me.RbTypZapisy.Location = New System.Drawing.Point(48, 60)
        Me.RbTypZapisy.Name = "RbTypZapisy"
        Me.RbTypZapisy.Size = New System.Drawing.Size(196, 24)
        Me.RbTypZapisy.TabIndex = 1
        Me.RbTypZapisy.Text = "Wg zapisów"
        '
        'RbTypDokumenty
        '
        Me.RbTypDokumenty.Checked = True
        Me.RbTypDokumenty.Location = New System.Drawing.Point(48, 28)
        Me.RbTypDokumenty.Name = "RbTypDokumenty"
        Me.RbTypDokumenty.Size = New System.Drawing.Size(196, 24)
        Me.RbTypDokumenty.TabIndex = 0
        Me.RbTypDokumenty.TabStop = True
        Me.RbTypDokumenty.Text = "Wg dokumentów"
        '
        'GBoxOkresKsiegowy
        '
        Me.GBoxOkresKsiegowy.Controls.AddRange(New System.Windows.Forms.Control() {Me.CboOkresDo, Me.LblOkresDo, Me.CboOkresOd, Me.ChkOkresKsiegowy})
        Me.GBoxOkresKsiegowy.Dock = System.Windows.Forms.DockStyle.Left
        Me.GBoxOkresKsiegowy.Location = New System.Drawing.Point(0, 100)
        Me.GBoxOkresKsiegowy.Name = "GBoxOkresKsiegowy"
        Me.GBoxOkresKsiegowy.Size = New System.Drawing.Size(140, 142)
        Me.GBoxOkresKsiegowy.TabIndex = 6
        Me.GBoxOkresKsiegowy.TabStop = False
        Me.GBoxOkresKsiegowy.Text = "Okres księgowy"
        '
        'CboOkresDo
        '
        Me.CboOkresDo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkresDo.Location = New System.Drawing.Point(24, 92)
        Me.CboOkresDo.Name = "CboOkresDo"
        Me.CboOkresDo.Size = New System.Drawing.Size(92, 21)
        Me.CboOkresDo.TabIndex = 3
        '
        'LblOkresDo
        '
        Me.LblOkresDo.Location = New System.Drawing.Point(24, 76)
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
        'GBoxKonto
        '
        Me.GBoxKonto.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtPlanKont, Me.TxtNrKonta, Me.TxtNazwaKonta})
        Me.GBoxKonto.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxKonto.Name = "GBoxKonto"
        Me.GBoxKonto.Size = New System.Drawing.Size(466, 100)
        Me.GBoxKonto.TabIndex = 5
        Me.GBoxKonto.TabStop = False
        Me.GBoxKonto.Text = "Konto księgowe"
        '
        'BtPlanKont
        '
        Me.BtPlanKont.Image = CType(resources.GetObject("BtPlanKont.Image"), System.Drawing.Image)
        Me.BtPlanKont.ImageIndex = 0
        Me.BtPlanKont.ImageList = Me.ImgListBt
        Me.BtPlanKont.Location = New System.Drawing.Point(392, 44)
        Me.BtPlanKont.Name = "BtPlanKont"
        Me.BtPlanKont.Size = New System.Drawing.Size(24, 20)
        Me.BtPlanKont.TabIndex = 503
        '
        'ImgListBt
        '
        Me.ImgListBt.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImgListBt.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        '
        'TxtNrKonta
        '
        Me.TxtNrKonta.Location = New System.Drawing.Point(16, 44)
        Me.TxtNrKonta.MaxLength = 30
        Me.TxtNrKonta.Name = "TxtNrKonta"
        Me.TxtNrKonta.Size = New System.Drawing.Size(120, 20)
        Me.TxtNrKonta.TabIndex = 0
        Me.TxtNrKonta.Text = ""
        '
        'TxtNazwaKonta
        '
        Me.TxtNazwaKonta.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwaKonta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNazwaKonta.Location = New System.Drawing.Point(148, 44)
        Me.TxtNazwaKonta.Name = "TxtNazwaKonta"
        Me.TxtNazwaKonta.Size = New System.Drawing.Size(240, 20)
        Me.TxtNazwaKonta.TabIndex = 502
        Me.TxtNazwaKonta.Text = "Nazwa konta"
        Me.TxtNazwaKonta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmFiltrKartotekaKontaPoza
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(466, 275)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelFill})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrKartotekaKontaPoza"
        Me.Text = "Kryteria - kartoteka konta"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxGrupowanie.ResumeLayout(False)
        Me.GBoxOkresKsiegowy.ResumeLayout(False)
        Me.GBoxKonto.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
