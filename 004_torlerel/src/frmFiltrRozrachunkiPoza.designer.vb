<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrRozrachunkiPoza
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CboTypSalda As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents GBoxKonto As System.Windows.Forms.GroupBox
    Friend WithEvents BtPlanKont As System.Windows.Forms.Button
    Friend WithEvents TxtNrKonta As System.Windows.Forms.TextBox
    Friend WithEvents TxtNazwaKonta As System.Windows.Forms.Label
    Friend WithEvents LblKwotaNiedoplaty As System.Windows.Forms.Label
    Friend WithEvents TxtKwotaNiedoplaty As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFiltrRozrachunkiPoza))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CboTypSalda = New System.Windows.Forms.ComboBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxKonto = New System.Windows.Forms.GroupBox
        Me.BtPlanKont = New System.Windows.Forms.Button
        Me.TxtNrKonta = New System.Windows.Forms.TextBox
        Me.TxtNazwaKonta = New System.Windows.Forms.Label
        Me.LblKwotaNiedoplaty = New System.Windows.Forms.Label
        Me.TxtKwotaNiedoplaty = New System.Windows.Forms.TextBox
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.GBoxKonto.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.AddRange(New System.Windows.Forms.Control() {Me.GBoxKonto, Me.GBox})
        Me.PanelFill.Size = New System.Drawing.Size(434, 255)
        Me.PanelFill.Visible = True
        '
        'GBox
        '
        Me.GBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblKwotaNiedoplaty, Me.TxtKwotaNiedoplaty, Me.Label1, Me.CboTypSalda, Me.LblOkres, Me.CboOkres})
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(434, 128)
        Me.GBox.TabIndex = 7
        Me.GBox.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(148, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Rodzaj sald"
        '
        'CboTypSalda
        '
        Me.CboTypSalda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypSalda.Location = New System.Drawing.Point(148, 40)
        Me.CboTypSalda.Name = "CboTypSalda"
        Me.CboTypSalda.Size = New System.Drawing.Size(268, 21)
        Me.CboTypSalda.TabIndex = 3
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(20, 24)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(100, 16)
        Me.LblOkres.TabIndex = 3
        Me.LblOkres.Text = "Okres księgowy"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(20, 40)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(92, 21)
        Me.CboOkres.TabIndex = 2
        '
        'ImgListBt
        '
        Me.ImgListBt.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImgListBt.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        '
        'GBoxKonto
        '
        Me.GBoxKonto.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtPlanKont, Me.TxtNrKonta, Me.TxtNazwaKonta})
        Me.GBoxKonto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxKonto.Location = New System.Drawing.Point(0, 128)
        Me.GBoxKonto.Name = "GBoxKonto"
        Me.GBoxKonto.Size = New System.Drawing.Size(434, 94)
        Me.GBoxKonto.TabIndex = 8
        Me.GBoxKonto.TabStop = False
        Me.GBoxKonto.Text = "Konto"
        '
        'BtPlanKont
        '
        Me.BtPlanKont.Image = CType(resources.GetObject("BtPlanKont.Image"), System.Drawing.Image)
        Me.BtPlanKont.ImageIndex = 0
        Me.BtPlanKont.ImageList = Me.ImgListBt
        Me.BtPlanKont.Location = New System.Drawing.Point(392, 44)
        Me.BtPlanKont.Name = "BtPlanKont"
        Me.BtPlanKont.Size = New System.Drawing.Size(24, 20)
        Me.BtPlanKont.TabIndex = 1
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
        'LblKwotaNiedoplaty
        '
        Me.LblKwotaNiedoplaty.Location = New System.Drawing.Point(148, 88)
        Me.LblKwotaNiedoplaty.Name = "LblKwotaNiedoplaty"
        Me.LblKwotaNiedoplaty.Size = New System.Drawing.Size(136, 23)
        Me.LblKwotaNiedoplaty.TabIndex = 8
        Me.LblKwotaNiedoplaty.Text = "Niedoplata większa od:"
        '
        'TxtKwotaNiedoplaty
        '
        Me.TxtKwotaNiedoplaty.Location = New System.Drawing.Point(296, 84)
        Me.TxtKwotaNiedoplaty.MaxLength = 10
        Me.TxtKwotaNiedoplaty.Name = "TxtKwotaNiedoplaty"
        Me.TxtKwotaNiedoplaty.Size = New System.Drawing.Size(120, 20)
        Me.TxtKwotaNiedoplaty.TabIndex = 4
        Me.TxtKwotaNiedoplaty.Text = ""
        Me.TxtKwotaNiedoplaty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmFiltrRozrachunkiPoza
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(434, 255)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PanelFill})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrRozrachunkiPoza"
        Me.Text = "Filtr rozrachunki"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBoxKonto.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
