<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFiltrSwiadectwaEnergetyczne
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy w tym miejscu używać edytora kodu
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFiltrSwiadectwaEnergetyczne))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.BtLokal = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtLokal = New System.Windows.Forms.Label()
        Me.ChkLokal = New System.Windows.Forms.CheckBox()
        Me.ChkTypLokalu = New System.Windows.Forms.CheckBox()
        Me.ChkNieruchomosc = New System.Windows.Forms.CheckBox()
        Me.ChkBudynek = New System.Windows.Forms.CheckBox()
        Me.ChkOsiedle = New System.Windows.Forms.CheckBox()
        Me.CboTypLokalu = New System.Windows.Forms.ComboBox()
        Me.CboNieruchomosc = New System.Windows.Forms.ComboBox()
        Me.CboBudynek = New System.Windows.Forms.ComboBox()
        Me.CboOsiedle = New System.Windows.Forms.ComboBox()
        Me.GBoxDataWystawienia = New System.Windows.Forms.GroupBox()
        Me.DtDataWystawieniaDo = New torlerel.PVDtPicker()
        Me.DtDataWystawieniaOd = New torlerel.PVDtPicker()
        Me.LblDataDo = New System.Windows.Forms.Label()
        Me.ChkDataWystawienia = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DtDataWaznosciDo = New torlerel.PVDtPicker()
        Me.DtDataWaznosciOd = New torlerel.PVDtPicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkDataWaznosci = New System.Windows.Forms.CheckBox()
        Me.GBoxNumerSwiadectwa = New System.Windows.Forms.GroupBox()
        Me.ChkNumerSwiadectwa = New System.Windows.Forms.CheckBox()
        Me.TxtNumerSwiadectwa = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.GBoxDataWystawienia.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GBoxNumerSwiadectwa.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxNumerSwiadectwa)
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Controls.Add(Me.GBoxDataWystawienia)
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(702, 391)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.BtLokal)
        Me.GBox01.Controls.Add(Me.TxtLokal)
        Me.GBox01.Controls.Add(Me.ChkLokal)
        Me.GBox01.Controls.Add(Me.ChkTypLokalu)
        Me.GBox01.Controls.Add(Me.ChkNieruchomosc)
        Me.GBox01.Controls.Add(Me.ChkBudynek)
        Me.GBox01.Controls.Add(Me.ChkOsiedle)
        Me.GBox01.Controls.Add(Me.CboTypLokalu)
        Me.GBox01.Controls.Add(Me.CboNieruchomosc)
        Me.GBox01.Controls.Add(Me.CboBudynek)
        Me.GBox01.Controls.Add(Me.CboOsiedle)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(702, 169)
        Me.GBox01.TabIndex = 11
        Me.GBox01.TabStop = False
        Me.GBox01.Text = "Zakres"
        '
        'BtLokal
        '
        Me.BtLokal.ImageIndex = 0
        Me.BtLokal.ImageList = Me.ImgListBt
        Me.BtLokal.Location = New System.Drawing.Point(655, 115)
        Me.BtLokal.Name = "BtLokal"
        Me.BtLokal.Size = New System.Drawing.Size(28, 26)
        Me.BtLokal.TabIndex = 10
        Me.BtLokal.Tag = "LOKAL"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'TxtLokal
        '
        Me.TxtLokal.BackColor = System.Drawing.SystemColors.Window
        Me.TxtLokal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtLokal.Location = New System.Drawing.Point(14, 117)
        Me.TxtLokal.Name = "TxtLokal"
        Me.TxtLokal.Size = New System.Drawing.Size(635, 23)
        Me.TxtLokal.TabIndex = 9
        Me.TxtLokal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkLokal
        '
        Me.ChkLokal.Location = New System.Drawing.Point(14, 94)
        Me.ChkLokal.Name = "ChkLokal"
        Me.ChkLokal.Size = New System.Drawing.Size(230, 18)
        Me.ChkLokal.TabIndex = 8
        Me.ChkLokal.Text = "Lokal"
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
        'GBoxDataWystawienia
        '
        Me.GBoxDataWystawienia.Controls.Add(Me.DtDataWystawieniaDo)
        Me.GBoxDataWystawienia.Controls.Add(Me.DtDataWystawieniaOd)
        Me.GBoxDataWystawienia.Controls.Add(Me.LblDataDo)
        Me.GBoxDataWystawienia.Controls.Add(Me.ChkDataWystawienia)
        Me.GBoxDataWystawienia.Location = New System.Drawing.Point(3, 175)
        Me.GBoxDataWystawienia.Name = "GBoxDataWystawienia"
        Me.GBoxDataWystawienia.Size = New System.Drawing.Size(341, 106)
        Me.GBoxDataWystawienia.TabIndex = 12
        Me.GBoxDataWystawienia.TabStop = False
        Me.GBoxDataWystawienia.Text = "Data wystawienia"
        '
        'DtDataWystawieniaDo
        '
        Me.DtDataWystawieniaDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataWystawieniaDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataWystawieniaDo.Location = New System.Drawing.Point(122, 55)
        Me.DtDataWystawieniaDo.Name = "DtDataWystawieniaDo"
        Me.DtDataWystawieniaDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataWystawieniaDo.TabIndex = 4
        Me.DtDataWystawieniaDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataWystawieniaOd
        '
        Me.DtDataWystawieniaOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataWystawieniaOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataWystawieniaOd.Location = New System.Drawing.Point(11, 55)
        Me.DtDataWystawieniaOd.Name = "DtDataWystawieniaOd"
        Me.DtDataWystawieniaOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataWystawieniaOd.TabIndex = 3
        Me.DtDataWystawieniaOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(122, 32)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(120, 18)
        Me.LblDataDo.TabIndex = 2
        Me.LblDataDo.Text = "Do:"
        Me.LblDataDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkDataWystawienia
        '
        Me.ChkDataWystawienia.Location = New System.Drawing.Point(11, 32)
        Me.ChkDataWystawienia.Name = "ChkDataWystawienia"
        Me.ChkDataWystawienia.Size = New System.Drawing.Size(105, 18)
        Me.ChkDataWystawienia.TabIndex = 0
        Me.ChkDataWystawienia.Text = "Od:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DtDataWaznosciDo)
        Me.GroupBox1.Controls.Add(Me.DtDataWaznosciOd)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ChkDataWaznosci)
        Me.GroupBox1.Location = New System.Drawing.Point(350, 175)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(349, 106)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data ważności"
        '
        'DtDataWaznosciDo
        '
        Me.DtDataWaznosciDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataWaznosciDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataWaznosciDo.Location = New System.Drawing.Point(122, 55)
        Me.DtDataWaznosciDo.Name = "DtDataWaznosciDo"
        Me.DtDataWaznosciDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataWaznosciDo.TabIndex = 4
        Me.DtDataWaznosciDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataWaznosciOd
        '
        Me.DtDataWaznosciOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataWaznosciOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataWaznosciOd.Location = New System.Drawing.Point(11, 55)
        Me.DtDataWaznosciOd.Name = "DtDataWaznosciOd"
        Me.DtDataWaznosciOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataWaznosciOd.TabIndex = 3
        Me.DtDataWaznosciOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(122, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Do:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkDataWaznosci
        '
        Me.ChkDataWaznosci.Location = New System.Drawing.Point(11, 32)
        Me.ChkDataWaznosci.Name = "ChkDataWaznosci"
        Me.ChkDataWaznosci.Size = New System.Drawing.Size(105, 18)
        Me.ChkDataWaznosci.TabIndex = 0
        Me.ChkDataWaznosci.Text = "Od:"
        '
        'GBoxNumerSwiadectwa
        '
        Me.GBoxNumerSwiadectwa.Controls.Add(Me.TxtNumerSwiadectwa)
        Me.GBoxNumerSwiadectwa.Controls.Add(Me.ChkNumerSwiadectwa)
        Me.GBoxNumerSwiadectwa.Location = New System.Drawing.Point(3, 287)
        Me.GBoxNumerSwiadectwa.Name = "GBoxNumerSwiadectwa"
        Me.GBoxNumerSwiadectwa.Size = New System.Drawing.Size(696, 102)
        Me.GBoxNumerSwiadectwa.TabIndex = 14
        Me.GBoxNumerSwiadectwa.TabStop = False
        Me.GBoxNumerSwiadectwa.Text = "Numer świadectwa"
        '
        'ChkNumerSwiadectwa
        '
        Me.ChkNumerSwiadectwa.AutoSize = True
        Me.ChkNumerSwiadectwa.Location = New System.Drawing.Point(29, 28)
        Me.ChkNumerSwiadectwa.Name = "ChkNumerSwiadectwa"
        Me.ChkNumerSwiadectwa.Size = New System.Drawing.Size(286, 21)
        Me.ChkNumerSwiadectwa.TabIndex = 0
        Me.ChkNumerSwiadectwa.Text = "Numer lub fragment numeru świadectwa "
        '
        'TxtNumerSwiadectwa
        '
        Me.TxtNumerSwiadectwa.Location = New System.Drawing.Point(29, 55)
        Me.TxtNumerSwiadectwa.MaxLength = 100
        Me.TxtNumerSwiadectwa.Name = "TxtNumerSwiadectwa"
        Me.TxtNumerSwiadectwa.Size = New System.Drawing.Size(651, 22)
        Me.TxtNumerSwiadectwa.TabIndex = 1
        '
        'FrmFiltrSwiadectwaEnergetyczne
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(702, 428)
        Me.Name = "FrmFiltrSwiadectwaEnergetyczne"
        Me.Text = "Kryteria przeglądania - świadectwa energetyczne"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBoxDataWystawienia.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GBoxNumerSwiadectwa.ResumeLayout(False)
        Me.GBoxNumerSwiadectwa.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkTypLokalu As System.Windows.Forms.CheckBox
    Friend WithEvents ChkNieruchomosc As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBudynek As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOsiedle As System.Windows.Forms.CheckBox
    Friend WithEvents CboTypLokalu As System.Windows.Forms.ComboBox
    Friend WithEvents CboNieruchomosc As System.Windows.Forms.ComboBox
    Friend WithEvents CboBudynek As System.Windows.Forms.ComboBox
    Friend WithEvents CboOsiedle As System.Windows.Forms.ComboBox
    Friend WithEvents BtLokal As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents TxtLokal As System.Windows.Forms.Label
    Friend WithEvents ChkLokal As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataWaznosciDo As torlerel.PVDtPicker
    Friend WithEvents DtDataWaznosciOd As torlerel.PVDtPicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkDataWaznosci As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxDataWystawienia As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataWystawieniaDo As torlerel.PVDtPicker
    Friend WithEvents DtDataWystawieniaOd As torlerel.PVDtPicker
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents ChkDataWystawienia As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxNumerSwiadectwa As System.Windows.Forms.GroupBox
    Friend WithEvents ChkNumerSwiadectwa As System.Windows.Forms.CheckBox
    Friend WithEvents TxtNumerSwiadectwa As System.Windows.Forms.TextBox
End Class
