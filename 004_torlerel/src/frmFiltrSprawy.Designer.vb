<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrSprawy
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrSprawy))
        Me.GBoxDataDokumentu = New System.Windows.Forms.GroupBox()
        Me.DtDataDo = New torlerel.PVDtPicker()
        Me.DtDataOd = New torlerel.PVDtPicker()
        Me.LblDataDo = New System.Windows.Forms.Label()
        Me.ChkData = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DtDataReakcjiDo = New torlerel.PVDtPicker()
        Me.DtDataReakcjiOd = New torlerel.PVDtPicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkDataReakcji = New System.Windows.Forms.CheckBox()
        Me.GBoxTypDokumentow = New System.Windows.Forms.GroupBox()
        Me.CboRejestrSpraw = New System.Windows.Forms.ComboBox()
        Me.ChkRejestrSpraw = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CboStatus = New System.Windows.Forms.ComboBox()
        Me.ChkStatus = New System.Windows.Forms.CheckBox()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxWlasciciel = New System.Windows.Forms.GroupBox()
        Me.BtKontrahent = New System.Windows.Forms.Button()
        Me.TxtKontrahent = New System.Windows.Forms.Label()
        Me.ChkKontrahent = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CboZleceniobiorca = New System.Windows.Forms.ComboBox()
        Me.CboZleceniodawca = New System.Windows.Forms.ComboBox()
        Me.ChkZleceniodawca = New System.Windows.Forms.CheckBox()
        Me.ChkZleceniobiorca = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxDataDokumentu.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GBoxTypDokumentow.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GBoxWlasciciel.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox3)
        Me.PanelFill.Controls.Add(Me.GBoxWlasciciel)
        Me.PanelFill.Controls.Add(Me.GroupBox2)
        Me.PanelFill.Controls.Add(Me.GBoxTypDokumentow)
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Controls.Add(Me.GBoxDataDokumentu)
        Me.PanelFill.Size = New System.Drawing.Size(696, 436)
        '
        'GBoxDataDokumentu
        '
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.DtDataOd)
        Me.GBoxDataDokumentu.Controls.Add(Me.LblDataDo)
        Me.GBoxDataDokumentu.Controls.Add(Me.ChkData)
        Me.GBoxDataDokumentu.Location = New System.Drawing.Point(3, 3)
        Me.GBoxDataDokumentu.Name = "GBoxDataDokumentu"
        Me.GBoxDataDokumentu.Size = New System.Drawing.Size(168, 210)
        Me.GBoxDataDokumentu.TabIndex = 8
        Me.GBoxDataDokumentu.TabStop = False
        Me.GBoxDataDokumentu.Text = "Data sprawy"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(29, 159)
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
        Me.LblDataDo.Location = New System.Drawing.Point(29, 136)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(120, 18)
        Me.LblDataDo.TabIndex = 2
        Me.LblDataDo.Text = "Do:"
        Me.LblDataDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkData
        '
        Me.ChkData.Location = New System.Drawing.Point(29, 28)
        Me.ChkData.Name = "ChkData"
        Me.ChkData.Size = New System.Drawing.Size(105, 18)
        Me.ChkData.TabIndex = 0
        Me.ChkData.Text = "Od:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DtDataReakcjiDo)
        Me.GroupBox1.Controls.Add(Me.DtDataReakcjiOd)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ChkDataReakcji)
        Me.GroupBox1.Location = New System.Drawing.Point(177, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 210)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data reakcji"
        '
        'DtDataReakcjiDo
        '
        Me.DtDataReakcjiDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataReakcjiDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataReakcjiDo.Location = New System.Drawing.Point(29, 159)
        Me.DtDataReakcjiDo.Name = "DtDataReakcjiDo"
        Me.DtDataReakcjiDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataReakcjiDo.TabIndex = 4
        Me.DtDataReakcjiDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataReakcjiOd
        '
        Me.DtDataReakcjiOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataReakcjiOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataReakcjiOd.Location = New System.Drawing.Point(29, 51)
        Me.DtDataReakcjiOd.Name = "DtDataReakcjiOd"
        Me.DtDataReakcjiOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataReakcjiOd.TabIndex = 3
        Me.DtDataReakcjiOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(29, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Do:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkDataReakcji
        '
        Me.ChkDataReakcji.Location = New System.Drawing.Point(29, 28)
        Me.ChkDataReakcji.Name = "ChkDataReakcji"
        Me.ChkDataReakcji.Size = New System.Drawing.Size(105, 18)
        Me.ChkDataReakcji.TabIndex = 0
        Me.ChkDataReakcji.Text = "Od:"
        '
        'GBoxTypDokumentow
        '
        Me.GBoxTypDokumentow.Controls.Add(Me.CboRejestrSpraw)
        Me.GBoxTypDokumentow.Controls.Add(Me.ChkRejestrSpraw)
        Me.GBoxTypDokumentow.Location = New System.Drawing.Point(351, 3)
        Me.GBoxTypDokumentow.Name = "GBoxTypDokumentow"
        Me.GBoxTypDokumentow.Size = New System.Drawing.Size(341, 102)
        Me.GBoxTypDokumentow.TabIndex = 10
        Me.GBoxTypDokumentow.TabStop = False
        Me.GBoxTypDokumentow.Text = "Rejestr spraw"
        '
        'CboRejestrSpraw
        '
        Me.CboRejestrSpraw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrSpraw.Location = New System.Drawing.Point(29, 51)
        Me.CboRejestrSpraw.Name = "CboRejestrSpraw"
        Me.CboRejestrSpraw.Size = New System.Drawing.Size(288, 24)
        Me.CboRejestrSpraw.TabIndex = 1
        '
        'ChkRejestrSpraw
        '
        Me.ChkRejestrSpraw.Location = New System.Drawing.Point(29, 24)
        Me.ChkRejestrSpraw.Name = "ChkRejestrSpraw"
        Me.ChkRejestrSpraw.Size = New System.Drawing.Size(230, 27)
        Me.ChkRejestrSpraw.TabIndex = 0
        Me.ChkRejestrSpraw.Text = "Rejestr spraw"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CboStatus)
        Me.GroupBox2.Controls.Add(Me.ChkStatus)
        Me.GroupBox2.Location = New System.Drawing.Point(351, 111)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(341, 102)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Status sprawy"
        '
        'CboStatus
        '
        Me.CboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatus.Location = New System.Drawing.Point(29, 51)
        Me.CboStatus.Name = "CboStatus"
        Me.CboStatus.Size = New System.Drawing.Size(288, 24)
        Me.CboStatus.TabIndex = 1
        '
        'ChkStatus
        '
        Me.ChkStatus.Location = New System.Drawing.Point(29, 26)
        Me.ChkStatus.Name = "ChkStatus"
        Me.ChkStatus.Size = New System.Drawing.Size(230, 25)
        Me.ChkStatus.TabIndex = 0
        Me.ChkStatus.Text = "Status sprawy"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'GBoxWlasciciel
        '
        Me.GBoxWlasciciel.Controls.Add(Me.BtKontrahent)
        Me.GBoxWlasciciel.Controls.Add(Me.TxtKontrahent)
        Me.GBoxWlasciciel.Controls.Add(Me.ChkKontrahent)
        Me.GBoxWlasciciel.Location = New System.Drawing.Point(3, 219)
        Me.GBoxWlasciciel.Name = "GBoxWlasciciel"
        Me.GBoxWlasciciel.Size = New System.Drawing.Size(689, 102)
        Me.GBoxWlasciciel.TabIndex = 14
        Me.GBoxWlasciciel.TabStop = False
        Me.GBoxWlasciciel.Text = "Kontrahent"
        '
        'BtKontrahent
        '
        Me.BtKontrahent.ImageIndex = 0
        Me.BtKontrahent.ImageList = Me.ImgListBt
        Me.BtKontrahent.Location = New System.Drawing.Point(637, 51)
        Me.BtKontrahent.Name = "BtKontrahent"
        Me.BtKontrahent.Size = New System.Drawing.Size(28, 26)
        Me.BtKontrahent.TabIndex = 2
        Me.BtKontrahent.Tag = "KONTRAHENT"
        '
        'TxtKontrahent
        '
        Me.TxtKontrahent.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontrahent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontrahent.Location = New System.Drawing.Point(29, 51)
        Me.TxtKontrahent.Name = "TxtKontrahent"
        Me.TxtKontrahent.Size = New System.Drawing.Size(602, 23)
        Me.TxtKontrahent.TabIndex = 1
        Me.TxtKontrahent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkKontrahent
        '
        Me.ChkKontrahent.AutoSize = True
        Me.ChkKontrahent.Location = New System.Drawing.Point(29, 28)
        Me.ChkKontrahent.Name = "ChkKontrahent"
        Me.ChkKontrahent.Size = New System.Drawing.Size(100, 21)
        Me.ChkKontrahent.TabIndex = 0
        Me.ChkKontrahent.Text = "Kontrahent"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CboZleceniobiorca)
        Me.GroupBox3.Controls.Add(Me.CboZleceniodawca)
        Me.GroupBox3.Controls.Add(Me.ChkZleceniodawca)
        Me.GroupBox3.Controls.Add(Me.ChkZleceniobiorca)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 327)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(689, 102)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Osoby w sprawie"
        '
        'CboZleceniobiorca
        '
        Me.CboZleceniobiorca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZleceniobiorca.Location = New System.Drawing.Point(378, 55)
        Me.CboZleceniobiorca.Name = "CboZleceniobiorca"
        Me.CboZleceniobiorca.Size = New System.Drawing.Size(288, 24)
        Me.CboZleceniobiorca.TabIndex = 3
        '
        'CboZleceniodawca
        '
        Me.CboZleceniodawca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZleceniodawca.Location = New System.Drawing.Point(29, 55)
        Me.CboZleceniodawca.Name = "CboZleceniodawca"
        Me.CboZleceniodawca.Size = New System.Drawing.Size(288, 24)
        Me.CboZleceniodawca.TabIndex = 2
        '
        'ChkZleceniodawca
        '
        Me.ChkZleceniodawca.AutoSize = True
        Me.ChkZleceniodawca.Location = New System.Drawing.Point(29, 28)
        Me.ChkZleceniodawca.Name = "ChkZleceniodawca"
        Me.ChkZleceniodawca.Size = New System.Drawing.Size(139, 21)
        Me.ChkZleceniodawca.TabIndex = 0
        Me.ChkZleceniodawca.Text = "Zlecający sprawę"
        '
        'ChkZleceniobiorca
        '
        Me.ChkZleceniobiorca.AutoSize = True
        Me.ChkZleceniobiorca.Location = New System.Drawing.Point(377, 28)
        Me.ChkZleceniobiorca.Name = "ChkZleceniobiorca"
        Me.ChkZleceniobiorca.Size = New System.Drawing.Size(154, 21)
        Me.ChkZleceniobiorca.TabIndex = 0
        Me.ChkZleceniobiorca.Text = "Przyjmujący sprawę"
        '
        'frmFiltrSprawy
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(696, 473)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrSprawy"
        Me.Text = "Kryteria przeglądania - Sprawy"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxDataDokumentu.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GBoxTypDokumentow.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GBoxWlasciciel.ResumeLayout(False)
        Me.GBoxWlasciciel.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataReakcjiDo As torlerel.PVDtPicker
    Friend WithEvents DtDataReakcjiOd As torlerel.PVDtPicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkDataReakcji As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxDataDokumentu As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataDo As PVDtPicker
    Friend WithEvents DtDataOd As PVDtPicker
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents ChkData As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxTypDokumentow As System.Windows.Forms.GroupBox
    Friend WithEvents CboRejestrSpraw As System.Windows.Forms.ComboBox
    Friend WithEvents ChkRejestrSpraw As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents ChkStatus As System.Windows.Forms.CheckBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents ChkZleceniobiorca As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkZleceniodawca As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxWlasciciel As System.Windows.Forms.GroupBox
    Friend WithEvents BtKontrahent As System.Windows.Forms.Button
    Friend WithEvents TxtKontrahent As System.Windows.Forms.Label
    Friend WithEvents ChkKontrahent As System.Windows.Forms.CheckBox
    Friend WithEvents CboZleceniobiorca As System.Windows.Forms.ComboBox
    Friend WithEvents CboZleceniodawca As System.Windows.Forms.ComboBox
End Class
