<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrRemonty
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrRemonty))
        Me.GBox01 = New System.Windows.Forms.GroupBox
        Me.ChkFiltrBudynek = New System.Windows.Forms.CheckBox
        Me.ChkFiltrOsiedle = New System.Windows.Forms.CheckBox
        Me.CboBudynek = New System.Windows.Forms.ComboBox
        Me.CboOsiedle = New System.Windows.Forms.ComboBox
        Me.GBoxTypDokumentow = New System.Windows.Forms.GroupBox
        Me.CboStatus = New System.Windows.Forms.ComboBox
        Me.ChkFiltrStatus = New System.Windows.Forms.CheckBox
        Me.CboTypRemontu = New System.Windows.Forms.ComboBox
        Me.ChkFiltrTypRemontu = New System.Windows.Forms.CheckBox
        Me.GBoxDataDokumentu = New System.Windows.Forms.GroupBox
        Me.DtDataDo = New torlerel.PVDtPicker
        Me.DtDataOd = New torlerel.PVDtPicker
        Me.LblDataDo = New System.Windows.Forms.Label
        Me.ChkFiltrData = New System.Windows.Forms.CheckBox
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxWlasciciel = New System.Windows.Forms.GroupBox
        Me.BtWykonawca = New System.Windows.Forms.Button
        Me.TxtWykonawca = New System.Windows.Forms.Label
        Me.ChkFiltrWykonawca = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ChkFiltrNazwa = New System.Windows.Forms.CheckBox
        Me.TxtNazwa = New System.Windows.Forms.TextBox
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.GBoxTypDokumentow.SuspendLayout()
        Me.GBoxDataDokumentu.SuspendLayout()
        Me.GBoxWlasciciel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Controls.Add(Me.GBoxWlasciciel)
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Controls.Add(Me.GBoxTypDokumentow)
        Me.PanelFill.Controls.Add(Me.GBoxDataDokumentu)
        Me.PanelFill.Size = New System.Drawing.Size(369, 444)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.ChkFiltrBudynek)
        Me.GBox01.Controls.Add(Me.ChkFiltrOsiedle)
        Me.GBox01.Controls.Add(Me.CboBudynek)
        Me.GBox01.Controls.Add(Me.CboOsiedle)
        Me.GBox01.Location = New System.Drawing.Point(149, 3)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(215, 148)
        Me.GBox01.TabIndex = 19
        Me.GBox01.TabStop = False
        Me.GBox01.Text = "Zakres"
        '
        'ChkFiltrBudynek
        '
        Me.ChkFiltrBudynek.Location = New System.Drawing.Point(24, 84)
        Me.ChkFiltrBudynek.Name = "ChkFiltrBudynek"
        Me.ChkFiltrBudynek.Size = New System.Drawing.Size(129, 20)
        Me.ChkFiltrBudynek.TabIndex = 2
        Me.ChkFiltrBudynek.Text = "Budynek"
        '
        'ChkFiltrOsiedle
        '
        Me.ChkFiltrOsiedle.Location = New System.Drawing.Point(24, 20)
        Me.ChkFiltrOsiedle.Name = "ChkFiltrOsiedle"
        Me.ChkFiltrOsiedle.Size = New System.Drawing.Size(129, 20)
        Me.ChkFiltrOsiedle.TabIndex = 0
        Me.ChkFiltrOsiedle.Text = "Osiedle"
        '
        'CboBudynek
        '
        Me.CboBudynek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBudynek.Location = New System.Drawing.Point(24, 104)
        Me.CboBudynek.Name = "CboBudynek"
        Me.CboBudynek.Size = New System.Drawing.Size(170, 24)
        Me.CboBudynek.TabIndex = 3
        '
        'CboOsiedle
        '
        Me.CboOsiedle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOsiedle.Location = New System.Drawing.Point(24, 40)
        Me.CboOsiedle.Name = "CboOsiedle"
        Me.CboOsiedle.Size = New System.Drawing.Size(170, 24)
        Me.CboOsiedle.TabIndex = 1
        '
        'GBoxTypDokumentow
        '
        Me.GBoxTypDokumentow.Controls.Add(Me.CboStatus)
        Me.GBoxTypDokumentow.Controls.Add(Me.ChkFiltrStatus)
        Me.GBoxTypDokumentow.Controls.Add(Me.CboTypRemontu)
        Me.GBoxTypDokumentow.Controls.Add(Me.ChkFiltrTypRemontu)
        Me.GBoxTypDokumentow.Location = New System.Drawing.Point(5, 157)
        Me.GBoxTypDokumentow.Name = "GBoxTypDokumentow"
        Me.GBoxTypDokumentow.Size = New System.Drawing.Size(359, 88)
        Me.GBoxTypDokumentow.TabIndex = 16
        Me.GBoxTypDokumentow.TabStop = False
        '
        'CboStatus
        '
        Me.CboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatus.Location = New System.Drawing.Point(218, 44)
        Me.CboStatus.Name = "CboStatus"
        Me.CboStatus.Size = New System.Drawing.Size(120, 24)
        Me.CboStatus.TabIndex = 3
        '
        'ChkFiltrStatus
        '
        Me.ChkFiltrStatus.Location = New System.Drawing.Point(218, 21)
        Me.ChkFiltrStatus.Name = "ChkFiltrStatus"
        Me.ChkFiltrStatus.Size = New System.Drawing.Size(120, 19)
        Me.ChkFiltrStatus.TabIndex = 2
        Me.ChkFiltrStatus.Text = "Status"
        '
        'CboTypRemontu
        '
        Me.CboTypRemontu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypRemontu.Location = New System.Drawing.Point(24, 44)
        Me.CboTypRemontu.Name = "CboTypRemontu"
        Me.CboTypRemontu.Size = New System.Drawing.Size(178, 24)
        Me.CboTypRemontu.TabIndex = 1
        '
        'ChkFiltrTypRemontu
        '
        Me.ChkFiltrTypRemontu.Location = New System.Drawing.Point(24, 21)
        Me.ChkFiltrTypRemontu.Name = "ChkFiltrTypRemontu"
        Me.ChkFiltrTypRemontu.Size = New System.Drawing.Size(178, 19)
        Me.ChkFiltrTypRemontu.TabIndex = 0
        Me.ChkFiltrTypRemontu.Text = "Typ remontu"
        '
        'GBoxDataDokumentu
        '
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataOd)
        Me.GBoxDataDokumentu.Controls.Add(Me.LblDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.ChkFiltrData)
        Me.GBoxDataDokumentu.Location = New System.Drawing.Point(3, 3)
        Me.GBoxDataDokumentu.Name = "GBoxDataDokumentu"
        Me.GBoxDataDokumentu.Size = New System.Drawing.Size(140, 148)
        Me.GBoxDataDokumentu.TabIndex = 15
        Me.GBoxDataDokumentu.TabStop = False
        Me.GBoxDataDokumentu.Text = "Data remontu"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(24, 106)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(88, 22)
        Me.DtDataDo.TabIndex = 4
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(24, 55)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(88, 22)
        Me.DtDataOd.TabIndex = 3
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(24, 84)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(100, 16)
        Me.LblDataDo.TabIndex = 2
        Me.LblDataDo.Text = "Do:"
        '
        'ChkFiltrData
        '
        Me.ChkFiltrData.Location = New System.Drawing.Point(24, 24)
        Me.ChkFiltrData.Name = "ChkFiltrData"
        Me.ChkFiltrData.Size = New System.Drawing.Size(88, 25)
        Me.ChkFiltrData.TabIndex = 0
        Me.ChkFiltrData.Text = "Od:"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'GBoxWlasciciel
        '
        Me.GBoxWlasciciel.Controls.Add(Me.BtWykonawca)
        Me.GBoxWlasciciel.Controls.Add(Me.TxtWykonawca)
        Me.GBoxWlasciciel.Controls.Add(Me.ChkFiltrWykonawca)
        Me.GBoxWlasciciel.Location = New System.Drawing.Point(3, 249)
        Me.GBoxWlasciciel.Name = "GBoxWlasciciel"
        Me.GBoxWlasciciel.Size = New System.Drawing.Size(361, 88)
        Me.GBoxWlasciciel.TabIndex = 20
        Me.GBoxWlasciciel.TabStop = False
        '
        'BtWykonawca
        '
        Me.BtWykonawca.ImageIndex = 0
        Me.BtWykonawca.ImageList = Me.ImgListBt
        Me.BtWykonawca.Location = New System.Drawing.Point(316, 43)
        Me.BtWykonawca.Name = "BtWykonawca"
        Me.BtWykonawca.Size = New System.Drawing.Size(24, 23)
        Me.BtWykonawca.TabIndex = 2
        Me.BtWykonawca.Tag = "SLOWNIK"
        '
        'TxtWykonawca
        '
        Me.TxtWykonawca.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWykonawca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtWykonawca.Location = New System.Drawing.Point(24, 44)
        Me.TxtWykonawca.Name = "TxtWykonawca"
        Me.TxtWykonawca.Size = New System.Drawing.Size(286, 20)
        Me.TxtWykonawca.TabIndex = 1
        Me.TxtWykonawca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkFiltrWykonawca
        '
        Me.ChkFiltrWykonawca.Location = New System.Drawing.Point(24, 21)
        Me.ChkFiltrWykonawca.Name = "ChkFiltrWykonawca"
        Me.ChkFiltrWykonawca.Size = New System.Drawing.Size(192, 19)
        Me.ChkFiltrWykonawca.TabIndex = 0
        Me.ChkFiltrWykonawca.Text = "Wykonawca"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtNazwa)
        Me.GroupBox1.Controls.Add(Me.ChkFiltrNazwa)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 343)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(361, 88)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        '
        'ChkFiltrNazwa
        '
        Me.ChkFiltrNazwa.Location = New System.Drawing.Point(24, 21)
        Me.ChkFiltrNazwa.Name = "ChkFiltrNazwa"
        Me.ChkFiltrNazwa.Size = New System.Drawing.Size(192, 19)
        Me.ChkFiltrNazwa.TabIndex = 0
        Me.ChkFiltrNazwa.Text = "Nazwa remontu zawiera"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(24, 47)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(316, 22)
        Me.TxtNazwa.TabIndex = 1
        '
        'frmFiltrRemonty
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(369, 481)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrRemonty"
        Me.Text = "Kryteria - remonty"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBoxTypDokumentow.ResumeLayout(False)
        Me.GBoxDataDokumentu.ResumeLayout(False)
        Me.GBoxWlasciciel.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkFiltrBudynek As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFiltrOsiedle As System.Windows.Forms.CheckBox
    Friend WithEvents CboBudynek As System.Windows.Forms.ComboBox
    Friend WithEvents CboOsiedle As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxTypDokumentow As System.Windows.Forms.GroupBox
    Friend WithEvents CboTypRemontu As System.Windows.Forms.ComboBox
    Friend WithEvents ChkFiltrTypRemontu As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxDataDokumentu As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents ChkFiltrData As System.Windows.Forms.CheckBox
    Friend WithEvents CboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents ChkFiltrStatus As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxWlasciciel As System.Windows.Forms.GroupBox
    Friend WithEvents BtWykonawca As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents TxtWykonawca As System.Windows.Forms.Label
    Friend WithEvents ChkFiltrWykonawca As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents ChkFiltrNazwa As System.Windows.Forms.CheckBox

End Class
