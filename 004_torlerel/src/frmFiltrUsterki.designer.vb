<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrUsterki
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrUsterki))
        Me.GBoxWlasciciel = New System.Windows.Forms.GroupBox()
        Me.BtWykonawca = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtWykonawca = New System.Windows.Forms.Label()
        Me.ChkFiltrWykonawca = New System.Windows.Forms.CheckBox()
        Me.ChkFiltrBudynek = New System.Windows.Forms.CheckBox()
        Me.CboBudynek = New System.Windows.Forms.ComboBox()
        Me.GBoxTypDokumentow = New System.Windows.Forms.GroupBox()
        Me.BtLokal = New System.Windows.Forms.Button()
        Me.TxtLokal = New System.Windows.Forms.Label()
        Me.ChkFiltrLokal = New System.Windows.Forms.CheckBox()
        Me.CboStatus = New System.Windows.Forms.ComboBox()
        Me.ChkFiltrStatus = New System.Windows.Forms.CheckBox()
        Me.CboTypUsterki = New System.Windows.Forms.ComboBox()
        Me.ChkFiltrTypUsterki = New System.Windows.Forms.CheckBox()
        Me.GBoxDataDokumentu = New System.Windows.Forms.GroupBox()
        Me.DtDataZglDo = New torlerel.PVDtPicker()
        Me.DtDataZglOd = New torlerel.PVDtPicker()
        Me.LblDataDo = New System.Windows.Forms.Label()
        Me.ChkFiltrDataZgl = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DtDataUsunDo = New torlerel.PVDtPicker()
        Me.DtDataUsunOd = New torlerel.PVDtPicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkFiltrDataUsun = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxWlasciciel.SuspendLayout()
        Me.GBoxTypDokumentow.SuspendLayout()
        Me.GBoxDataDokumentu.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox2)
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Controls.Add(Me.GBoxWlasciciel)
        Me.PanelFill.Controls.Add(Me.GBoxTypDokumentow)
        Me.PanelFill.Controls.Add(Me.GBoxDataDokumentu)
        Me.PanelFill.Size = New System.Drawing.Size(512, 402)
        '
        'GBoxWlasciciel
        '
        Me.GBoxWlasciciel.Controls.Add(Me.BtWykonawca)
        Me.GBoxWlasciciel.Controls.Add(Me.TxtWykonawca)
        Me.GBoxWlasciciel.Controls.Add(Me.ChkFiltrWykonawca)
        Me.GBoxWlasciciel.Location = New System.Drawing.Point(5, 306)
        Me.GBoxWlasciciel.Name = "GBoxWlasciciel"
        Me.GBoxWlasciciel.Size = New System.Drawing.Size(498, 88)
        Me.GBoxWlasciciel.TabIndex = 24
        Me.GBoxWlasciciel.TabStop = False
        '
        'BtWykonawca
        '
        Me.BtWykonawca.ImageIndex = 0
        Me.BtWykonawca.ImageList = Me.ImgListBt
        Me.BtWykonawca.Location = New System.Drawing.Point(458, 42)
        Me.BtWykonawca.Name = "BtWykonawca"
        Me.BtWykonawca.Size = New System.Drawing.Size(24, 23)
        Me.BtWykonawca.TabIndex = 17
        Me.BtWykonawca.Tag = "WYKONAWCA"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "Open16.ico")
        '
        'TxtWykonawca
        '
        Me.TxtWykonawca.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWykonawca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtWykonawca.Location = New System.Drawing.Point(24, 43)
        Me.TxtWykonawca.Name = "TxtWykonawca"
        Me.TxtWykonawca.Size = New System.Drawing.Size(428, 20)
        Me.TxtWykonawca.TabIndex = 16
        Me.TxtWykonawca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkFiltrWykonawca
        '
        Me.ChkFiltrWykonawca.Location = New System.Drawing.Point(24, 24)
        Me.ChkFiltrWykonawca.Name = "ChkFiltrWykonawca"
        Me.ChkFiltrWykonawca.Size = New System.Drawing.Size(192, 16)
        Me.ChkFiltrWykonawca.TabIndex = 15
        Me.ChkFiltrWykonawca.Text = "Wykonawca"
        '
        'ChkFiltrBudynek
        '
        Me.ChkFiltrBudynek.Location = New System.Drawing.Point(24, 23)
        Me.ChkFiltrBudynek.Name = "ChkFiltrBudynek"
        Me.ChkFiltrBudynek.Size = New System.Drawing.Size(129, 20)
        Me.ChkFiltrBudynek.TabIndex = 10
        Me.ChkFiltrBudynek.Text = "Budynek"
        '
        'CboBudynek
        '
        Me.CboBudynek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBudynek.Location = New System.Drawing.Point(24, 43)
        Me.CboBudynek.Name = "CboBudynek"
        Me.CboBudynek.Size = New System.Drawing.Size(232, 21)
        Me.CboBudynek.TabIndex = 11
        '
        'GBoxTypDokumentow
        '
        Me.GBoxTypDokumentow.Controls.Add(Me.BtLokal)
        Me.GBoxTypDokumentow.Controls.Add(Me.TxtLokal)
        Me.GBoxTypDokumentow.Controls.Add(Me.ChkFiltrLokal)
        Me.GBoxTypDokumentow.Controls.Add(Me.ChkFiltrBudynek)
        Me.GBoxTypDokumentow.Controls.Add(Me.CboBudynek)
        Me.GBoxTypDokumentow.Location = New System.Drawing.Point(5, 157)
        Me.GBoxTypDokumentow.Name = "GBoxTypDokumentow"
        Me.GBoxTypDokumentow.Size = New System.Drawing.Size(498, 143)
        Me.GBoxTypDokumentow.TabIndex = 22
        Me.GBoxTypDokumentow.TabStop = False
        '
        'BtLokal
        '
        Me.BtLokal.ImageIndex = 0
        Me.BtLokal.ImageList = Me.ImgListBt
        Me.BtLokal.Location = New System.Drawing.Point(458, 98)
        Me.BtLokal.Name = "BtLokal"
        Me.BtLokal.Size = New System.Drawing.Size(24, 23)
        Me.BtLokal.TabIndex = 14
        Me.BtLokal.Tag = "LOKAL"
        '
        'TxtLokal
        '
        Me.TxtLokal.BackColor = System.Drawing.SystemColors.Window
        Me.TxtLokal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtLokal.Location = New System.Drawing.Point(24, 99)
        Me.TxtLokal.Name = "TxtLokal"
        Me.TxtLokal.Size = New System.Drawing.Size(428, 20)
        Me.TxtLokal.TabIndex = 13
        Me.TxtLokal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkFiltrLokal
        '
        Me.ChkFiltrLokal.Location = New System.Drawing.Point(24, 79)
        Me.ChkFiltrLokal.Name = "ChkFiltrLokal"
        Me.ChkFiltrLokal.Size = New System.Drawing.Size(192, 16)
        Me.ChkFiltrLokal.TabIndex = 12
        Me.ChkFiltrLokal.Text = "Lokal"
        '
        'CboStatus
        '
        Me.CboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatus.Location = New System.Drawing.Point(16, 103)
        Me.CboStatus.Name = "CboStatus"
        Me.CboStatus.Size = New System.Drawing.Size(178, 21)
        Me.CboStatus.TabIndex = 9
        '
        'ChkFiltrStatus
        '
        Me.ChkFiltrStatus.Location = New System.Drawing.Point(16, 83)
        Me.ChkFiltrStatus.Name = "ChkFiltrStatus"
        Me.ChkFiltrStatus.Size = New System.Drawing.Size(120, 16)
        Me.ChkFiltrStatus.TabIndex = 8
        Me.ChkFiltrStatus.Text = "Status"
        '
        'CboTypUsterki
        '
        Me.CboTypUsterki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypUsterki.Location = New System.Drawing.Point(16, 45)
        Me.CboTypUsterki.Name = "CboTypUsterki"
        Me.CboTypUsterki.Size = New System.Drawing.Size(178, 21)
        Me.CboTypUsterki.TabIndex = 7
        '
        'ChkFiltrTypUsterki
        '
        Me.ChkFiltrTypUsterki.Location = New System.Drawing.Point(16, 25)
        Me.ChkFiltrTypUsterki.Name = "ChkFiltrTypUsterki"
        Me.ChkFiltrTypUsterki.Size = New System.Drawing.Size(178, 16)
        Me.ChkFiltrTypUsterki.TabIndex = 6
        Me.ChkFiltrTypUsterki.Text = "Rodzaj usterki"
        '
        'GBoxDataDokumentu
        '
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataZglDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataZglOd)
        Me.GBoxDataDokumentu.Controls.Add(Me.LblDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.ChkFiltrDataZgl)
        Me.GBoxDataDokumentu.Location = New System.Drawing.Point(5, 3)
        Me.GBoxDataDokumentu.Name = "GBoxDataDokumentu"
        Me.GBoxDataDokumentu.Size = New System.Drawing.Size(138, 148)
        Me.GBoxDataDokumentu.TabIndex = 21
        Me.GBoxDataDokumentu.TabStop = False
        Me.GBoxDataDokumentu.Text = "Data zgłoszenia"
        '
        'DtDataZglDo
        '
        Me.DtDataZglDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataZglDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataZglDo.Location = New System.Drawing.Point(24, 104)
        Me.DtDataZglDo.Name = "DtDataZglDo"
        Me.DtDataZglDo.Size = New System.Drawing.Size(88, 20)
        Me.DtDataZglDo.TabIndex = 2
        Me.DtDataZglDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataZglOd
        '
        Me.DtDataZglOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataZglOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataZglOd.Location = New System.Drawing.Point(24, 44)
        Me.DtDataZglOd.Name = "DtDataZglOd"
        Me.DtDataZglOd.Size = New System.Drawing.Size(88, 20)
        Me.DtDataZglOd.TabIndex = 1
        Me.DtDataZglOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(24, 88)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(100, 12)
        Me.LblDataDo.TabIndex = 2
        Me.LblDataDo.Text = "Do:"
        '
        'ChkFiltrDataZgl
        '
        Me.ChkFiltrDataZgl.Location = New System.Drawing.Point(24, 24)
        Me.ChkFiltrDataZgl.Name = "ChkFiltrDataZgl"
        Me.ChkFiltrDataZgl.Size = New System.Drawing.Size(88, 16)
        Me.ChkFiltrDataZgl.TabIndex = 0
        Me.ChkFiltrDataZgl.Text = "Od:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DtDataUsunDo)
        Me.GroupBox1.Controls.Add(Me.DtDataUsunOd)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ChkFiltrDataUsun)
        Me.GroupBox1.Location = New System.Drawing.Point(149, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(138, 148)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data usunięcia"
        '
        'DtDataUsunDo
        '
        Me.DtDataUsunDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataUsunDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataUsunDo.Location = New System.Drawing.Point(24, 104)
        Me.DtDataUsunDo.Name = "DtDataUsunDo"
        Me.DtDataUsunDo.Size = New System.Drawing.Size(88, 20)
        Me.DtDataUsunDo.TabIndex = 5
        Me.DtDataUsunDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataUsunOd
        '
        Me.DtDataUsunOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataUsunOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataUsunOd.Location = New System.Drawing.Point(24, 44)
        Me.DtDataUsunOd.Name = "DtDataUsunOd"
        Me.DtDataUsunOd.Size = New System.Drawing.Size(88, 20)
        Me.DtDataUsunOd.TabIndex = 4
        Me.DtDataUsunOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Do:"
        '
        'ChkFiltrDataUsun
        '
        Me.ChkFiltrDataUsun.Location = New System.Drawing.Point(24, 24)
        Me.ChkFiltrDataUsun.Name = "ChkFiltrDataUsun"
        Me.ChkFiltrDataUsun.Size = New System.Drawing.Size(88, 16)
        Me.ChkFiltrDataUsun.TabIndex = 3
        Me.ChkFiltrDataUsun.Text = "Od:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CboTypUsterki)
        Me.GroupBox2.Controls.Add(Me.CboStatus)
        Me.GroupBox2.Controls.Add(Me.ChkFiltrTypUsterki)
        Me.GroupBox2.Controls.Add(Me.ChkFiltrStatus)
        Me.GroupBox2.Location = New System.Drawing.Point(293, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(210, 148)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        '
        'frmFiltrUsterki
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(512, 434)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrUsterki"
        Me.Text = "Kryteria - Usterki"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxWlasciciel.ResumeLayout(False)
        Me.GBoxTypDokumentow.ResumeLayout(False)
        Me.GBoxDataDokumentu.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBoxWlasciciel As System.Windows.Forms.GroupBox
    Friend WithEvents BtWykonawca As System.Windows.Forms.Button
    Friend WithEvents TxtWykonawca As System.Windows.Forms.Label
    Friend WithEvents ChkFiltrWykonawca As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFiltrBudynek As System.Windows.Forms.CheckBox
    Friend WithEvents CboBudynek As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxTypDokumentow As System.Windows.Forms.GroupBox
    Friend WithEvents CboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents ChkFiltrStatus As System.Windows.Forms.CheckBox
    Friend WithEvents CboTypUsterki As System.Windows.Forms.ComboBox
    Friend WithEvents ChkFiltrTypUsterki As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxDataDokumentu As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataZglDo As torlerel.PVDtPicker
    Friend WithEvents DtDataZglOd As torlerel.PVDtPicker
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents ChkFiltrDataZgl As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataUsunDo As torlerel.PVDtPicker
    Friend WithEvents DtDataUsunOd As torlerel.PVDtPicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkFiltrDataUsun As System.Windows.Forms.CheckBox
    Friend WithEvents BtLokal As System.Windows.Forms.Button
    Friend WithEvents TxtLokal As System.Windows.Forms.Label
    Friend WithEvents ChkFiltrLokal As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList

End Class
