<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrPrzesylkiEmail
    Inherits frmBaseItem

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            components?.Dispose()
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrPrzesylkiEmail))
		Me.GBoxPozycjaSlownika = New System.Windows.Forms.GroupBox()
		Me.BtEmail = New System.Windows.Forms.Button()
		Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
		Me.TxtEmail = New System.Windows.Forms.TextBox()
		Me.ChkEmail = New System.Windows.Forms.CheckBox()
		Me.BtPozycjaSlownika = New System.Windows.Forms.Button()
		Me.TxtPozycjaSlownika = New System.Windows.Forms.Label()
		Me.ChkPozycjaSlownika = New System.Windows.Forms.CheckBox()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.ChkDataWyslania = New System.Windows.Forms.CheckBox()
		Me.DtDataWyslaniaDo = New PVDtPicker()
		Me.DtDataWyslaniaOd = New PVDtPicker()
		Me.RbWyslanoNo = New System.Windows.Forms.RadioButton()
		Me.RbWyslanoYes = New System.Windows.Forms.RadioButton()
		Me.ChkWyslano = New System.Windows.Forms.CheckBox()
		Me.GBoxFolder = New System.Windows.Forms.GroupBox()
		Me.CboFolder = New System.Windows.Forms.ComboBox()
		Me.ChkFolder = New System.Windows.Forms.CheckBox()
		Me.GBoxDataUtworzenia = New System.Windows.Forms.GroupBox()
		Me.DtDataUtworzeniaDo = New PVDtPicker()
		Me.DtDataUtworzeniaOd = New PVDtPicker()
		Me.ChkDataUtworzenia = New System.Windows.Forms.CheckBox()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.TxtTresc = New System.Windows.Forms.TextBox()
		Me.TxtTemat = New System.Windows.Forms.TextBox()
		Me.ChkTresc = New System.Windows.Forms.CheckBox()
		Me.ChkTemat = New System.Windows.Forms.CheckBox()
		Me.PanelFill.SuspendLayout()
		Me.GBoxPozycjaSlownika.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.GBoxFolder.SuspendLayout()
		Me.GBoxDataUtworzenia.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'PanelFill
		'
		Me.PanelFill.Controls.Add(Me.GroupBox1)
		Me.PanelFill.Controls.Add(Me.GBoxPozycjaSlownika)
		Me.PanelFill.Controls.Add(Me.GroupBox3)
		Me.PanelFill.Controls.Add(Me.GBoxFolder)
		Me.PanelFill.Controls.Add(Me.GBoxDataUtworzenia)
		Me.PanelFill.Size = New System.Drawing.Size(624, 585)
		'
		'GBoxPozycjaSlownika
		'
		Me.GBoxPozycjaSlownika.Controls.Add(Me.BtEmail)
		Me.GBoxPozycjaSlownika.Controls.Add(Me.TxtEmail)
		Me.GBoxPozycjaSlownika.Controls.Add(Me.ChkEmail)
		Me.GBoxPozycjaSlownika.Controls.Add(Me.BtPozycjaSlownika)
		Me.GBoxPozycjaSlownika.Controls.Add(Me.TxtPozycjaSlownika)
		Me.GBoxPozycjaSlownika.Controls.Add(Me.ChkPozycjaSlownika)
		Me.GBoxPozycjaSlownika.Location = New System.Drawing.Point(3, 120)
		Me.GBoxPozycjaSlownika.Name = "GBoxPozycjaSlownika"
		Me.GBoxPozycjaSlownika.Size = New System.Drawing.Size(617, 157)
		Me.GBoxPozycjaSlownika.TabIndex = 17
		Me.GBoxPozycjaSlownika.TabStop = False
		Me.GBoxPozycjaSlownika.Text = "Adresat"
		'
		'BtEmail
		'
		Me.BtEmail.ImageIndex = 0
		Me.BtEmail.ImageList = Me.ImgListBt
		Me.BtEmail.Location = New System.Drawing.Point(565, 111)
		Me.BtEmail.Name = "BtEmail"
		Me.BtEmail.Size = New System.Drawing.Size(28, 26)
		Me.BtEmail.TabIndex = 5
		Me.BtEmail.Tag = "BTEMAIL"
		'
		'ImgListBt
		'
		Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
		Me.ImgListBt.Images.SetKeyName(0, "")
		'
		'TxtEmail
		'
		Me.TxtEmail.Location = New System.Drawing.Point(29, 113)
		Me.TxtEmail.MaxLength = 50
		Me.TxtEmail.Name = "TxtEmail"
		Me.TxtEmail.Size = New System.Drawing.Size(530, 22)
		Me.TxtEmail.TabIndex = 4
		'
		'ChkEmail
		'
		Me.ChkEmail.AutoSize = True
		Me.ChkEmail.Location = New System.Drawing.Point(29, 88)
		Me.ChkEmail.Name = "ChkEmail"
		Me.ChkEmail.Size = New System.Drawing.Size(69, 21)
		Me.ChkEmail.TabIndex = 3
		Me.ChkEmail.Text = "E-mail"
		'
		'BtPozycjaSlownika
		'
		Me.BtPozycjaSlownika.ImageIndex = 0
		Me.BtPozycjaSlownika.ImageList = Me.ImgListBt
		Me.BtPozycjaSlownika.Location = New System.Drawing.Point(565, 51)
		Me.BtPozycjaSlownika.Name = "BtPozycjaSlownika"
		Me.BtPozycjaSlownika.Size = New System.Drawing.Size(28, 26)
		Me.BtPozycjaSlownika.TabIndex = 2
		Me.BtPozycjaSlownika.Tag = "BTPOZYCJASLOWNIKA"
		'
		'TxtPozycjaSlownika
		'
		Me.TxtPozycjaSlownika.BackColor = System.Drawing.SystemColors.Window
		Me.TxtPozycjaSlownika.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TxtPozycjaSlownika.Location = New System.Drawing.Point(29, 51)
		Me.TxtPozycjaSlownika.Name = "TxtPozycjaSlownika"
		Me.TxtPozycjaSlownika.Size = New System.Drawing.Size(530, 23)
		Me.TxtPozycjaSlownika.TabIndex = 1
		Me.TxtPozycjaSlownika.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ChkPozycjaSlownika
		'
		Me.ChkPozycjaSlownika.AutoSize = True
		Me.ChkPozycjaSlownika.Location = New System.Drawing.Point(29, 26)
		Me.ChkPozycjaSlownika.Name = "ChkPozycjaSlownika"
		Me.ChkPozycjaSlownika.Size = New System.Drawing.Size(152, 21)
		Me.ChkPozycjaSlownika.TabIndex = 0
		Me.ChkPozycjaSlownika.Text = "Osoba / kontrahent"
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.ChkDataWyslania)
		Me.GroupBox3.Controls.Add(Me.DtDataWyslaniaDo)
		Me.GroupBox3.Controls.Add(Me.DtDataWyslaniaOd)
		Me.GroupBox3.Controls.Add(Me.RbWyslanoNo)
		Me.GroupBox3.Controls.Add(Me.RbWyslanoYes)
		Me.GroupBox3.Controls.Add(Me.ChkWyslano)
		Me.GroupBox3.Location = New System.Drawing.Point(3, 446)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(617, 133)
		Me.GroupBox3.TabIndex = 15
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Status wysyłki"
		'
		'ChkDataWyslania
		'
		Me.ChkDataWyslania.AutoSize = True
		Me.ChkDataWyslania.Location = New System.Drawing.Point(305, 27)
		Me.ChkDataWyslania.Name = "ChkDataWyslania"
		Me.ChkDataWyslania.Size = New System.Drawing.Size(176, 21)
		Me.ChkDataWyslania.TabIndex = 7
		Me.ChkDataWyslania.Text = "Data wysłania (od - do)"
		'
		'DtDataWyslaniaDo
		'
		Me.DtDataWyslaniaDo.CustomFormat = "yyyy-MM-dd"
		Me.DtDataWyslaniaDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DtDataWyslaniaDo.Location = New System.Drawing.Point(416, 54)
		Me.DtDataWyslaniaDo.Name = "DtDataWyslaniaDo"
		Me.DtDataWyslaniaDo.Size = New System.Drawing.Size(105, 22)
		Me.DtDataWyslaniaDo.TabIndex = 6
		Me.DtDataWyslaniaDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
		'
		'DtDataWyslaniaOd
		'
		Me.DtDataWyslaniaOd.CustomFormat = "yyyy-MM-dd"
		Me.DtDataWyslaniaOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DtDataWyslaniaOd.Location = New System.Drawing.Point(305, 54)
		Me.DtDataWyslaniaOd.Name = "DtDataWyslaniaOd"
		Me.DtDataWyslaniaOd.Size = New System.Drawing.Size(105, 22)
		Me.DtDataWyslaniaOd.TabIndex = 5
		Me.DtDataWyslaniaOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
		'
		'RbWyslanoNo
		'
		Me.RbWyslanoNo.AutoSize = True
		Me.RbWyslanoNo.Location = New System.Drawing.Point(51, 92)
		Me.RbWyslanoNo.Name = "RbWyslanoNo"
		Me.RbWyslanoNo.Size = New System.Drawing.Size(104, 21)
		Me.RbWyslanoNo.TabIndex = 2
		Me.RbWyslanoNo.Text = "Nie wysłane"
		'
		'RbWyslanoYes
		'
		Me.RbWyslanoYes.AutoSize = True
		Me.RbWyslanoYes.Checked = True
		Me.RbWyslanoYes.Location = New System.Drawing.Point(51, 55)
		Me.RbWyslanoYes.Name = "RbWyslanoYes"
		Me.RbWyslanoYes.Size = New System.Drawing.Size(83, 21)
		Me.RbWyslanoYes.TabIndex = 1
		Me.RbWyslanoYes.TabStop = True
		Me.RbWyslanoYes.Text = "Wysłane"
		'
		'ChkWyslano
		'
		Me.ChkWyslano.AutoSize = True
		Me.ChkWyslano.Location = New System.Drawing.Point(29, 28)
		Me.ChkWyslano.Name = "ChkWyslano"
		Me.ChkWyslano.Size = New System.Drawing.Size(117, 21)
		Me.ChkWyslano.TabIndex = 0
		Me.ChkWyslano.Text = "Status wysyłki"
		'
		'GBoxFolder
		'
		Me.GBoxFolder.Controls.Add(Me.CboFolder)
		Me.GBoxFolder.Controls.Add(Me.ChkFolder)
		Me.GBoxFolder.Location = New System.Drawing.Point(279, 12)
		Me.GBoxFolder.Name = "GBoxFolder"
		Me.GBoxFolder.Size = New System.Drawing.Size(341, 102)
		Me.GBoxFolder.TabIndex = 14
		Me.GBoxFolder.TabStop = False
		Me.GBoxFolder.Text = "Folder"
		'
		'CboFolder
		'
		Me.CboFolder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CboFolder.Location = New System.Drawing.Point(29, 51)
		Me.CboFolder.Name = "CboFolder"
		Me.CboFolder.Size = New System.Drawing.Size(288, 24)
		Me.CboFolder.TabIndex = 1
		'
		'ChkFolder
		'
		Me.ChkFolder.Location = New System.Drawing.Point(29, 23)
		Me.ChkFolder.Name = "ChkFolder"
		Me.ChkFolder.Size = New System.Drawing.Size(230, 25)
		Me.ChkFolder.TabIndex = 0
		Me.ChkFolder.Text = "Folder"
		'
		'GBoxDataUtworzenia
		'
		Me.GBoxDataUtworzenia.Controls.Add(Me.DtDataUtworzeniaDo)
		Me.GBoxDataUtworzenia.Controls.Add(Me.DtDataUtworzeniaOd)
		Me.GBoxDataUtworzenia.Controls.Add(Me.ChkDataUtworzenia)
		Me.GBoxDataUtworzenia.Location = New System.Drawing.Point(3, 12)
		Me.GBoxDataUtworzenia.Name = "GBoxDataUtworzenia"
		Me.GBoxDataUtworzenia.Size = New System.Drawing.Size(270, 102)
		Me.GBoxDataUtworzenia.TabIndex = 13
		Me.GBoxDataUtworzenia.TabStop = False
		Me.GBoxDataUtworzenia.Text = "Data utworzenia"
		'
		'DtDataUtworzeniaDo
		'
		Me.DtDataUtworzeniaDo.CustomFormat = "yyyy-MM-dd"
		Me.DtDataUtworzeniaDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DtDataUtworzeniaDo.Location = New System.Drawing.Point(140, 51)
		Me.DtDataUtworzeniaDo.Name = "DtDataUtworzeniaDo"
		Me.DtDataUtworzeniaDo.Size = New System.Drawing.Size(105, 22)
		Me.DtDataUtworzeniaDo.TabIndex = 4
		Me.DtDataUtworzeniaDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
		'
		'DtDataUtworzeniaOd
		'
		Me.DtDataUtworzeniaOd.CustomFormat = "yyyy-MM-dd"
		Me.DtDataUtworzeniaOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DtDataUtworzeniaOd.Location = New System.Drawing.Point(29, 51)
		Me.DtDataUtworzeniaOd.Name = "DtDataUtworzeniaOd"
		Me.DtDataUtworzeniaOd.Size = New System.Drawing.Size(105, 22)
		Me.DtDataUtworzeniaOd.TabIndex = 3
		Me.DtDataUtworzeniaOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
		'
		'ChkDataUtworzenia
		'
		Me.ChkDataUtworzenia.AutoSize = True
		Me.ChkDataUtworzenia.Location = New System.Drawing.Point(29, 26)
		Me.ChkDataUtworzenia.Name = "ChkDataUtworzenia"
		Me.ChkDataUtworzenia.Size = New System.Drawing.Size(191, 21)
		Me.ChkDataUtworzenia.TabIndex = 0
		Me.ChkDataUtworzenia.Text = "Data utworzenia (od - do)"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.TxtTresc)
		Me.GroupBox1.Controls.Add(Me.TxtTemat)
		Me.GroupBox1.Controls.Add(Me.ChkTresc)
		Me.GroupBox1.Controls.Add(Me.ChkTemat)
		Me.GroupBox1.Location = New System.Drawing.Point(3, 283)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(617, 157)
		Me.GroupBox1.TabIndex = 18
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Zawartość"
		'
		'TxtTresc
		'
		Me.TxtTresc.Location = New System.Drawing.Point(29, 113)
		Me.TxtTresc.MaxLength = 50
		Me.TxtTresc.Name = "TxtTresc"
		Me.TxtTresc.Size = New System.Drawing.Size(564, 22)
		Me.TxtTresc.TabIndex = 6
		'
		'TxtTemat
		'
		Me.TxtTemat.Location = New System.Drawing.Point(29, 53)
		Me.TxtTemat.MaxLength = 50
		Me.TxtTemat.Name = "TxtTemat"
		Me.TxtTemat.Size = New System.Drawing.Size(564, 22)
		Me.TxtTemat.TabIndex = 5
		'
		'ChkTresc
		'
		Me.ChkTresc.AutoSize = True
		Me.ChkTresc.Location = New System.Drawing.Point(29, 86)
		Me.ChkTresc.Name = "ChkTresc"
		Me.ChkTresc.Size = New System.Drawing.Size(66, 21)
		Me.ChkTresc.TabIndex = 3
		Me.ChkTresc.Text = "Treść"
		'
		'ChkTemat
		'
		Me.ChkTemat.AutoSize = True
		Me.ChkTemat.Location = New System.Drawing.Point(29, 26)
		Me.ChkTemat.Name = "ChkTemat"
		Me.ChkTemat.Size = New System.Drawing.Size(70, 21)
		Me.ChkTemat.TabIndex = 0
		Me.ChkTemat.Text = "Temat"
		'
		'frmFiltrPrzesylkiEmail
		'
		Me.Buttons = "OK;CLOSE"
		Me.ClientSize = New System.Drawing.Size(624, 622)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmFiltrPrzesylkiEmail"
		Me.Text = "Kryteria przeglądania - Przesyłki e-mail"
		Me.PanelFill.ResumeLayout(False)
		Me.GBoxPozycjaSlownika.ResumeLayout(False)
		Me.GBoxPozycjaSlownika.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.GBoxFolder.ResumeLayout(False)
		Me.GBoxDataUtworzenia.ResumeLayout(False)
		Me.GBoxDataUtworzenia.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents GBoxPozycjaSlownika As System.Windows.Forms.GroupBox
	Friend WithEvents BtPozycjaSlownika As System.Windows.Forms.Button
	Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
	Friend WithEvents TxtPozycjaSlownika As System.Windows.Forms.Label
	Friend WithEvents ChkPozycjaSlownika As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents RbWyslanoNo As System.Windows.Forms.RadioButton
	Friend WithEvents RbWyslanoYes As System.Windows.Forms.RadioButton
	Friend WithEvents ChkWyslano As System.Windows.Forms.CheckBox
	Friend WithEvents GBoxFolder As System.Windows.Forms.GroupBox
	Friend WithEvents CboFolder As System.Windows.Forms.ComboBox
	Friend WithEvents ChkFolder As System.Windows.Forms.CheckBox
	Friend WithEvents GBoxDataUtworzenia As System.Windows.Forms.GroupBox
	Friend WithEvents DtDataUtworzeniaDo As PVDtPicker
	Friend WithEvents DtDataUtworzeniaOd As PVDtPicker
	Friend WithEvents ChkDataUtworzenia As System.Windows.Forms.CheckBox
	Friend WithEvents ChkEmail As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents TxtTemat As System.Windows.Forms.TextBox
	Friend WithEvents ChkTresc As System.Windows.Forms.CheckBox
	Friend WithEvents ChkTemat As System.Windows.Forms.CheckBox
	Friend WithEvents TxtEmail As System.Windows.Forms.TextBox
	Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
	Friend WithEvents ChkDataWyslania As System.Windows.Forms.CheckBox
	Friend WithEvents DtDataWyslaniaDo As PVDtPicker
	Friend WithEvents DtDataWyslaniaOd As PVDtPicker
	Friend WithEvents BtEmail As System.Windows.Forms.Button

End Class
