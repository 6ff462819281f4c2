<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentPozaPrzychZak
    Inherits torlerel.frmBaseDbItem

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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentPozaPrzychZak))
		Me.PnlTop = New System.Windows.Forms.Panel()
		Me.GBoxTop = New System.Windows.Forms.GroupBox()
		Me.LblKwota = New System.Windows.Forms.Label()
		Me.TxtKwota = New System.Windows.Forms.TextBox()
		Me.LblKonto = New System.Windows.Forms.Label()
		Me.CboKonto = New System.Windows.Forms.ComboBox()
		Me.LblKontrahent = New System.Windows.Forms.Label()
		Me.BtKontrahent = New System.Windows.Forms.Button()
		Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
		Me.TxtKontrahent = New System.Windows.Forms.Label()
		Me.DtTerminPlatnosci = New torlerel.PVDtPicker()
		Me.LblTerminPlatnosci = New System.Windows.Forms.Label()
		Me.LblDataZdarzenia = New System.Windows.Forms.Label()
		Me.DtDataZdarzenia = New torlerel.PVDtPicker()
		Me.LblTresc = New System.Windows.Forms.Label()
		Me.TxtTresc = New System.Windows.Forms.TextBox()
		Me.LblDataDokumentu = New System.Windows.Forms.Label()
		Me.DtDataDokumentu = New torlerel.PVDtPicker()
		Me.LblNrDokumentu = New System.Windows.Forms.Label()
		Me.TxtNrDokumentu = New System.Windows.Forms.TextBox()
		Me.LblOkres = New System.Windows.Forms.Label()
		Me.CboOkres = New System.Windows.Forms.ComboBox()
		Me.PnlVat = New System.Windows.Forms.Panel()
		Me.GBoxVat = New System.Windows.Forms.GroupBox()
		Me.BtVatAddDelete = New System.Windows.Forms.Button()
		Me.TxtVatBrutto = New System.Windows.Forms.Label()
		Me.LblBrutto = New System.Windows.Forms.Label()
		Me.TxtVatVat = New System.Windows.Forms.Label()
		Me.LblVat = New System.Windows.Forms.Label()
		Me.TxtVatNetto = New System.Windows.Forms.Label()
		Me.LblNetto = New System.Windows.Forms.Label()
		Me.BtVatOpen = New System.Windows.Forms.Button()
		Me.PanelFill.SuspendLayout()
		Me.PnlTop.SuspendLayout()
		Me.GBoxTop.SuspendLayout()
		Me.PnlVat.SuspendLayout()
		Me.GBoxVat.SuspendLayout()
		Me.SuspendLayout()
		'
		'PanelFill
		'
		Me.PanelFill.Controls.Add(Me.PnlVat)
		Me.PanelFill.Controls.Add(Me.PnlTop)
		Me.PanelFill.Padding = New System.Windows.Forms.Padding(0)
		Me.PanelFill.Size = New System.Drawing.Size(474, 316)
		'
		'PnlTop
		'
		Me.PnlTop.Controls.Add(Me.GBoxTop)
		Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PnlTop.Location = New System.Drawing.Point(0, 0)
		Me.PnlTop.Name = "PnlTop"
		Me.PnlTop.Size = New System.Drawing.Size(474, 316)
		Me.PnlTop.TabIndex = 107
		'
		'GBoxTop
		'
		Me.GBoxTop.Controls.Add(Me.LblKwota)
		Me.GBoxTop.Controls.Add(Me.TxtKwota)
		Me.GBoxTop.Controls.Add(Me.LblKonto)
		Me.GBoxTop.Controls.Add(Me.CboKonto)
		Me.GBoxTop.Controls.Add(Me.LblKontrahent)
		Me.GBoxTop.Controls.Add(Me.BtKontrahent)
		Me.GBoxTop.Controls.Add(Me.TxtKontrahent)
		Me.GBoxTop.Controls.Add(Me.DtTerminPlatnosci)
		Me.GBoxTop.Controls.Add(Me.LblTerminPlatnosci)
		Me.GBoxTop.Controls.Add(Me.LblDataZdarzenia)
		Me.GBoxTop.Controls.Add(Me.DtDataZdarzenia)
		Me.GBoxTop.Controls.Add(Me.LblTresc)
		Me.GBoxTop.Controls.Add(Me.TxtTresc)
		Me.GBoxTop.Controls.Add(Me.LblDataDokumentu)
		Me.GBoxTop.Controls.Add(Me.DtDataDokumentu)
		Me.GBoxTop.Controls.Add(Me.LblNrDokumentu)
		Me.GBoxTop.Controls.Add(Me.TxtNrDokumentu)
		Me.GBoxTop.Controls.Add(Me.LblOkres)
		Me.GBoxTop.Controls.Add(Me.CboOkres)
		Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
		Me.GBoxTop.Name = "GBoxTop"
		Me.GBoxTop.Size = New System.Drawing.Size(474, 316)
		Me.GBoxTop.TabIndex = 0
		Me.GBoxTop.TabStop = False
		'
		'LblKwota
		'
		Me.LblKwota.Location = New System.Drawing.Point(8, 174)
		Me.LblKwota.Name = "LblKwota"
		Me.LblKwota.Size = New System.Drawing.Size(125, 17)
		Me.LblKwota.TabIndex = 66
		Me.LblKwota.Text = "Kwota"
		Me.LblKwota.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'TxtKwota
		'
		Me.TxtKwota.Location = New System.Drawing.Point(11, 195)
		Me.TxtKwota.Name = "TxtKwota"
		Me.TxtKwota.Size = New System.Drawing.Size(122, 22)
		Me.TxtKwota.TabIndex = 9
		Me.TxtKwota.Tag = ""
		Me.TxtKwota.Text = "0,00"
		Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'LblKonto
		'
		Me.LblKonto.Location = New System.Drawing.Point(142, 174)
		Me.LblKonto.Name = "LblKonto"
		Me.LblKonto.Size = New System.Drawing.Size(221, 17)
		Me.LblKonto.TabIndex = 64
		Me.LblKonto.Text = "Konto"
		Me.LblKonto.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'CboKonto
		'
		Me.CboKonto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CboKonto.Location = New System.Drawing.Point(144, 194)
		Me.CboKonto.Name = "CboKonto"
		Me.CboKonto.Size = New System.Drawing.Size(316, 24)
		Me.CboKonto.TabIndex = 10
		'
		'LblKontrahent
		'
		Me.LblKontrahent.Location = New System.Drawing.Point(9, 122)
		Me.LblKontrahent.Name = "LblKontrahent"
		Me.LblKontrahent.Size = New System.Drawing.Size(144, 18)
		Me.LblKontrahent.TabIndex = 62
		Me.LblKontrahent.Text = "Kontrahent"
		Me.LblKontrahent.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'BtKontrahent
		'
		Me.BtKontrahent.ImageIndex = 0
		Me.BtKontrahent.ImageList = Me.ImgListBt
		Me.BtKontrahent.Location = New System.Drawing.Point(436, 139)
		Me.BtKontrahent.Name = "BtKontrahent"
		Me.BtKontrahent.Size = New System.Drawing.Size(24, 21)
		Me.BtKontrahent.TabIndex = 8
		'
		'ImgListBt
		'
		Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
		Me.ImgListBt.Images.SetKeyName(0, "")
		Me.ImgListBt.Images.SetKeyName(1, "Ksieguj.ico")
		'
		'TxtKontrahent
		'
		Me.TxtKontrahent.BackColor = System.Drawing.SystemColors.Window
		Me.TxtKontrahent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TxtKontrahent.Location = New System.Drawing.Point(11, 140)
		Me.TxtKontrahent.Name = "TxtKontrahent"
		Me.TxtKontrahent.Size = New System.Drawing.Size(419, 20)
		Me.TxtKontrahent.TabIndex = 7
		Me.TxtKontrahent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'DtTerminPlatnosci
		'
		Me.DtTerminPlatnosci.CustomFormat = "yyyy-MM-dd"
		Me.DtTerminPlatnosci.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DtTerminPlatnosci.Location = New System.Drawing.Point(362, 31)
		Me.DtTerminPlatnosci.Name = "DtTerminPlatnosci"
		Me.DtTerminPlatnosci.Size = New System.Drawing.Size(101, 22)
		Me.DtTerminPlatnosci.TabIndex = 4
		Me.DtTerminPlatnosci.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
		'
		'LblTerminPlatnosci
		'
		Me.LblTerminPlatnosci.Location = New System.Drawing.Point(359, 9)
		Me.LblTerminPlatnosci.Name = "LblTerminPlatnosci"
		Me.LblTerminPlatnosci.Size = New System.Drawing.Size(101, 19)
		Me.LblTerminPlatnosci.TabIndex = 57
		Me.LblTerminPlatnosci.Text = "Termin płatn."
		Me.LblTerminPlatnosci.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'LblDataZdarzenia
		'
		Me.LblDataZdarzenia.Location = New System.Drawing.Point(253, 9)
		Me.LblDataZdarzenia.Name = "LblDataZdarzenia"
		Me.LblDataZdarzenia.Size = New System.Drawing.Size(105, 19)
		Me.LblDataZdarzenia.TabIndex = 54
		Me.LblDataZdarzenia.Text = "Data zdarzenia"
		Me.LblDataZdarzenia.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'DtDataZdarzenia
		'
		Me.DtDataZdarzenia.CustomFormat = "yyyy-MM-dd"
		Me.DtDataZdarzenia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DtDataZdarzenia.Location = New System.Drawing.Point(255, 31)
		Me.DtDataZdarzenia.Name = "DtDataZdarzenia"
		Me.DtDataZdarzenia.Size = New System.Drawing.Size(101, 22)
		Me.DtDataZdarzenia.TabIndex = 3
		Me.DtDataZdarzenia.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
		'
		'LblTresc
		'
		Me.LblTresc.Location = New System.Drawing.Point(145, 58)
		Me.LblTresc.Name = "LblTresc"
		Me.LblTresc.Size = New System.Drawing.Size(138, 22)
		Me.LblTresc.TabIndex = 48
		Me.LblTresc.Text = "Treść / opis"
		Me.LblTresc.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'TxtTresc
		'
		Me.TxtTresc.Location = New System.Drawing.Point(145, 84)
		Me.TxtTresc.Name = "TxtTresc"
		Me.TxtTresc.Size = New System.Drawing.Size(315, 22)
		Me.TxtTresc.TabIndex = 6
		'
		'LblDataDokumentu
		'
		Me.LblDataDokumentu.Location = New System.Drawing.Point(142, 9)
		Me.LblDataDokumentu.Name = "LblDataDokumentu"
		Me.LblDataDokumentu.Size = New System.Drawing.Size(105, 19)
		Me.LblDataDokumentu.TabIndex = 46
		Me.LblDataDokumentu.Text = "Data dokumentu"
		Me.LblDataDokumentu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'DtDataDokumentu
		'
		Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
		Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DtDataDokumentu.Location = New System.Drawing.Point(144, 31)
		Me.DtDataDokumentu.Name = "DtDataDokumentu"
		Me.DtDataDokumentu.Size = New System.Drawing.Size(101, 22)
		Me.DtDataDokumentu.TabIndex = 2
		Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
		'
		'LblNrDokumentu
		'
		Me.LblNrDokumentu.Location = New System.Drawing.Point(12, 58)
		Me.LblNrDokumentu.Name = "LblNrDokumentu"
		Me.LblNrDokumentu.Size = New System.Drawing.Size(144, 22)
		Me.LblNrDokumentu.TabIndex = 43
		Me.LblNrDokumentu.Text = "Nr dokumentu"
		Me.LblNrDokumentu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'TxtNrDokumentu
		'
		Me.TxtNrDokumentu.Location = New System.Drawing.Point(12, 84)
		Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
		Me.TxtNrDokumentu.Size = New System.Drawing.Size(121, 22)
		Me.TxtNrDokumentu.TabIndex = 5
		Me.TxtNrDokumentu.Tag = "DEFAULT"
		'
		'LblOkres
		'
		Me.LblOkres.Location = New System.Drawing.Point(12, 9)
		Me.LblOkres.Name = "LblOkres"
		Me.LblOkres.Size = New System.Drawing.Size(80, 19)
		Me.LblOkres.TabIndex = 39
		Me.LblOkres.Text = "Okres"
		Me.LblOkres.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		'
		'CboOkres
		'
		Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CboOkres.Location = New System.Drawing.Point(12, 31)
		Me.CboOkres.Name = "CboOkres"
		Me.CboOkres.Size = New System.Drawing.Size(121, 24)
		Me.CboOkres.TabIndex = 0
		'
		'PnlVat
		'
		Me.PnlVat.Controls.Add(Me.GBoxVat)
		Me.PnlVat.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.PnlVat.Location = New System.Drawing.Point(0, 231)
		Me.PnlVat.Name = "PnlVat"
		Me.PnlVat.Size = New System.Drawing.Size(474, 85)
		Me.PnlVat.TabIndex = 110
		'
		'GBoxVat
		'
		Me.GBoxVat.Controls.Add(Me.BtVatAddDelete)
		Me.GBoxVat.Controls.Add(Me.TxtVatBrutto)
		Me.GBoxVat.Controls.Add(Me.LblBrutto)
		Me.GBoxVat.Controls.Add(Me.TxtVatVat)
		Me.GBoxVat.Controls.Add(Me.LblVat)
		Me.GBoxVat.Controls.Add(Me.TxtVatNetto)
		Me.GBoxVat.Controls.Add(Me.LblNetto)
		Me.GBoxVat.Controls.Add(Me.BtVatOpen)
		Me.GBoxVat.Dock = System.Windows.Forms.DockStyle.Fill
		Me.GBoxVat.Location = New System.Drawing.Point(0, 0)
		Me.GBoxVat.Name = "GBoxVat"
		Me.GBoxVat.Size = New System.Drawing.Size(474, 85)
		Me.GBoxVat.TabIndex = 103
		Me.GBoxVat.TabStop = False
		Me.GBoxVat.Text = "Vat"
		'
		'BtVatAddDelete
		'
		Me.BtVatAddDelete.Location = New System.Drawing.Point(12, 16)
		Me.BtVatAddDelete.Name = "BtVatAddDelete"
		Me.BtVatAddDelete.Size = New System.Drawing.Size(75, 24)
		Me.BtVatAddDelete.TabIndex = 11
		Me.BtVatAddDelete.Text = "&Dodaj"
		'
		'TxtVatBrutto
		'
		Me.TxtVatBrutto.BackColor = System.Drawing.SystemColors.Window
		Me.TxtVatBrutto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TxtVatBrutto.Location = New System.Drawing.Point(380, 52)
		Me.TxtVatBrutto.Name = "TxtVatBrutto"
		Me.TxtVatBrutto.Size = New System.Drawing.Size(80, 20)
		Me.TxtVatBrutto.TabIndex = 16
		Me.TxtVatBrutto.Text = "0,00"
		Me.TxtVatBrutto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblBrutto
		'
		Me.LblBrutto.Location = New System.Drawing.Point(317, 56)
		Me.LblBrutto.Name = "LblBrutto"
		Me.LblBrutto.Size = New System.Drawing.Size(59, 18)
		Me.LblBrutto.TabIndex = 15
		Me.LblBrutto.Text = "Brutto:"
		Me.LblBrutto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TxtVatVat
		'
		Me.TxtVatVat.BackColor = System.Drawing.SystemColors.Window
		Me.TxtVatVat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TxtVatVat.Location = New System.Drawing.Point(380, 18)
		Me.TxtVatVat.Name = "TxtVatVat"
		Me.TxtVatVat.Size = New System.Drawing.Size(80, 20)
		Me.TxtVatVat.TabIndex = 14
		Me.TxtVatVat.Text = "0,00"
		Me.TxtVatVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblVat
		'
		Me.LblVat.Location = New System.Drawing.Point(342, 22)
		Me.LblVat.Name = "LblVat"
		Me.LblVat.Size = New System.Drawing.Size(34, 18)
		Me.LblVat.TabIndex = 13
		Me.LblVat.Text = "Vat:"
		Me.LblVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TxtVatNetto
		'
		Me.TxtVatNetto.BackColor = System.Drawing.SystemColors.Window
		Me.TxtVatNetto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TxtVatNetto.Location = New System.Drawing.Point(255, 18)
		Me.TxtVatNetto.Name = "TxtVatNetto"
		Me.TxtVatNetto.Size = New System.Drawing.Size(80, 20)
		Me.TxtVatNetto.TabIndex = 12
		Me.TxtVatNetto.Text = "0,00"
		Me.TxtVatNetto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LblNetto
		'
		Me.LblNetto.Location = New System.Drawing.Point(196, 22)
		Me.LblNetto.Name = "LblNetto"
		Me.LblNetto.Size = New System.Drawing.Size(55, 16)
		Me.LblNetto.TabIndex = 11
		Me.LblNetto.Text = "Netto:"
		Me.LblNetto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'BtVatOpen
		'
		Me.BtVatOpen.Location = New System.Drawing.Point(11, 50)
		Me.BtVatOpen.Name = "BtVatOpen"
		Me.BtVatOpen.Size = New System.Drawing.Size(75, 24)
		Me.BtVatOpen.TabIndex = 12
		Me.BtVatOpen.Text = "&Edycja"
		'
		'frmDokumentPozaPrzychZak
		'
		Me.Buttons = "OK;CLOSE;SAVE"
		Me.ClientSize = New System.Drawing.Size(474, 353)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmDokumentPozaPrzychZak"
		Me.Text = "Dokument zakupu"
		Me.PanelFill.ResumeLayout(False)
		Me.PnlTop.ResumeLayout(False)
		Me.GBoxTop.ResumeLayout(False)
		Me.GBoxTop.PerformLayout()
		Me.PnlVat.ResumeLayout(False)
		Me.GBoxVat.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents PnlTop As System.Windows.Forms.Panel
	Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
	Friend WithEvents DtTerminPlatnosci As torlerel.PVDtPicker
	Friend WithEvents LblTerminPlatnosci As System.Windows.Forms.Label
	Friend WithEvents LblDataZdarzenia As System.Windows.Forms.Label
	Friend WithEvents DtDataZdarzenia As torlerel.PVDtPicker
	Friend WithEvents LblTresc As System.Windows.Forms.Label
	Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
	Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
	Friend WithEvents DtDataDokumentu As torlerel.PVDtPicker
	Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
	Friend WithEvents TxtNrDokumentu As System.Windows.Forms.TextBox
	Friend WithEvents LblOkres As System.Windows.Forms.Label
	Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
	Friend WithEvents PnlVat As System.Windows.Forms.Panel
	Friend WithEvents GBoxVat As System.Windows.Forms.GroupBox
	Friend WithEvents BtVatAddDelete As System.Windows.Forms.Button
	Friend WithEvents TxtVatBrutto As System.Windows.Forms.Label
	Friend WithEvents LblBrutto As System.Windows.Forms.Label
	Friend WithEvents TxtVatVat As System.Windows.Forms.Label
	Friend WithEvents LblVat As System.Windows.Forms.Label
	Friend WithEvents TxtVatNetto As System.Windows.Forms.Label
	Friend WithEvents LblNetto As System.Windows.Forms.Label
	Friend WithEvents BtVatOpen As System.Windows.Forms.Button
	Friend WithEvents LblKonto As System.Windows.Forms.Label
	Friend WithEvents CboKonto As System.Windows.Forms.ComboBox
	Friend WithEvents LblKontrahent As System.Windows.Forms.Label
	Friend WithEvents BtKontrahent As System.Windows.Forms.Button
	Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
	Friend WithEvents TxtKontrahent As System.Windows.Forms.Label
	Friend WithEvents LblKwota As System.Windows.Forms.Label
	Friend WithEvents TxtKwota As System.Windows.Forms.TextBox

End Class
