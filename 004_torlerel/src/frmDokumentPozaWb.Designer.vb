<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentPozaWb
    Inherits torlerel.frmBaseDbItem

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentPozaWb))
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.TxtHelp = New System.Windows.Forms.TextBox()
        Me.BtKontrahent = New System.Windows.Forms.Button()
        Me.TxtKontrahent = New System.Windows.Forms.Label()
        Me.LblKontoBank = New System.Windows.Forms.Label()
        Me.CboKontoBank = New System.Windows.Forms.ComboBox()
        Me.LblRola = New System.Windows.Forms.Label()
        Me.CboRola = New System.Windows.Forms.ComboBox()
        Me.LblKwota = New System.Windows.Forms.Label()
        Me.TxtKwota = New System.Windows.Forms.TextBox()
        Me.LblKonto = New System.Windows.Forms.Label()
        Me.CboKonto = New System.Windows.Forms.ComboBox()
        Me.LblTresc = New System.Windows.Forms.Label()
        Me.TxtTresc = New System.Windows.Forms.TextBox()
        Me.LblDataDokumentu = New System.Windows.Forms.Label()
        Me.DtDataDokumentu = New torlerel.PVDtPicker()
        Me.LblNrDokumentu = New System.Windows.Forms.Label()
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox()
        Me.LblOkres = New System.Windows.Forms.Label()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxTop)
        Me.PanelFill.Size = New System.Drawing.Size(578, 275)
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "Ksieguj.ico")
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.TxtHelp)
        Me.GBoxTop.Controls.Add(Me.BtKontrahent)
        Me.GBoxTop.Controls.Add(Me.TxtKontrahent)
        Me.GBoxTop.Controls.Add(Me.LblKontoBank)
        Me.GBoxTop.Controls.Add(Me.CboKontoBank)
        Me.GBoxTop.Controls.Add(Me.LblRola)
        Me.GBoxTop.Controls.Add(Me.CboRola)
        Me.GBoxTop.Controls.Add(Me.LblKwota)
        Me.GBoxTop.Controls.Add(Me.TxtKwota)
        Me.GBoxTop.Controls.Add(Me.LblKonto)
        Me.GBoxTop.Controls.Add(Me.CboKonto)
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
        Me.GBoxTop.Size = New System.Drawing.Size(578, 275)
        Me.GBoxTop.TabIndex = 1
        Me.GBoxTop.TabStop = False
        '
        'TxtHelp
        '
        Me.TxtHelp.Enabled = False
        Me.TxtHelp.Location = New System.Drawing.Point(300, 97)
        Me.TxtHelp.MaxLength = 255
        Me.TxtHelp.Name = "TxtHelp"
        Me.TxtHelp.Size = New System.Drawing.Size(264, 22)
        Me.TxtHelp.TabIndex = 72
        '
        'BtKontrahent
        '
        Me.BtKontrahent.ImageIndex = 0
        Me.BtKontrahent.ImageList = Me.ImgListBt
        Me.BtKontrahent.Location = New System.Drawing.Point(440, 219)
        Me.BtKontrahent.Name = "BtKontrahent"
        Me.BtKontrahent.Size = New System.Drawing.Size(24, 24)
        Me.BtKontrahent.TabIndex = 6
        '
        'TxtKontrahent
        '
        Me.TxtKontrahent.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontrahent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontrahent.Location = New System.Drawing.Point(11, 219)
        Me.TxtKontrahent.Name = "TxtKontrahent"
        Me.TxtKontrahent.Size = New System.Drawing.Size(425, 20)
        Me.TxtKontrahent.TabIndex = 71
        Me.TxtKontrahent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblKontoBank
        '
        Me.LblKontoBank.Location = New System.Drawing.Point(299, 18)
        Me.LblKontoBank.Name = "LblKontoBank"
        Me.LblKontoBank.Size = New System.Drawing.Size(221, 19)
        Me.LblKontoBank.TabIndex = 70
        Me.LblKontoBank.Text = "Rachunek bankowy"
        Me.LblKontoBank.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboKontoBank
        '
        Me.CboKontoBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKontoBank.Location = New System.Drawing.Point(301, 40)
        Me.CboKontoBank.Name = "CboKontoBank"
        Me.CboKontoBank.Size = New System.Drawing.Size(264, 24)
        Me.CboKontoBank.TabIndex = 1
        Me.CboKontoBank.Tag = "DEFAULT"
        '
        'LblRola
        '
        Me.LblRola.Location = New System.Drawing.Point(8, 75)
        Me.LblRola.Name = "LblRola"
        Me.LblRola.Size = New System.Drawing.Size(121, 19)
        Me.LblRola.TabIndex = 68
        Me.LblRola.Text = "Rodzaj operacji"
        Me.LblRola.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboRola
        '
        Me.CboRola.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRola.Location = New System.Drawing.Point(11, 97)
        Me.CboRola.Name = "CboRola"
        Me.CboRola.Size = New System.Drawing.Size(268, 24)
        Me.CboRola.TabIndex = 2
        '
        'LblKwota
        '
        Me.LblKwota.Location = New System.Drawing.Point(473, 200)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(91, 18)
        Me.LblKwota.TabIndex = 66
        Me.LblKwota.Text = "Kwota"
        Me.LblKwota.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(479, 221)
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(85, 22)
        Me.TxtKwota.TabIndex = 8
        Me.TxtKwota.Tag = ""
        Me.TxtKwota.Text = "0,00"
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblKonto
        '
        Me.LblKonto.Location = New System.Drawing.Point(8, 198)
        Me.LblKonto.Name = "LblKonto"
        Me.LblKonto.Size = New System.Drawing.Size(221, 19)
        Me.LblKonto.TabIndex = 64
        Me.LblKonto.Text = "Konto"
        Me.LblKonto.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboKonto
        '
        Me.CboKonto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKonto.Location = New System.Drawing.Point(11, 220)
        Me.CboKonto.Name = "CboKonto"
        Me.CboKonto.Size = New System.Drawing.Size(453, 24)
        Me.CboKonto.TabIndex = 7
        '
        'LblTresc
        '
        Me.LblTresc.Location = New System.Drawing.Point(297, 134)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(267, 19)
        Me.LblTresc.TabIndex = 48
        Me.LblTresc.Text = "Treść / opis operacji"
        Me.LblTresc.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtTresc
        '
        Me.TxtTresc.Location = New System.Drawing.Point(300, 157)
        Me.TxtTresc.MaxLength = 255
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(264, 22)
        Me.TxtTresc.TabIndex = 5
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.Location = New System.Drawing.Point(7, 136)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(109, 18)
        Me.LblDataDokumentu.TabIndex = 46
        Me.LblDataDokumentu.Text = "Data dokumentu"
        Me.LblDataDokumentu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(10, 157)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(106, 22)
        Me.DtDataDokumentu.TabIndex = 3
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.Location = New System.Drawing.Point(130, 134)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(149, 19)
        Me.LblNrDokumentu.TabIndex = 43
        Me.LblNrDokumentu.Text = "Nr dokumentu / poz."
        Me.LblNrDokumentu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(133, 157)
        Me.TxtNrDokumentu.MaxLength = 50
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(146, 22)
        Me.TxtNrDokumentu.TabIndex = 4
        Me.TxtNrDokumentu.Tag = "DEFAULT"
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(8, 18)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(80, 19)
        Me.LblOkres.TabIndex = 39
        Me.LblOkres.Text = "Okres"
        Me.LblOkres.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(11, 40)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(85, 24)
        Me.CboOkres.TabIndex = 0
        '
        'frmDokumentPozaWb
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(578, 312)
        Me.Name = "frmDokumentPozaWb"
        Me.Text = "Wyciąg bankowy"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox
    Friend WithEvents LblKonto As System.Windows.Forms.Label
    Friend WithEvents CboKonto As System.Windows.Forms.ComboBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents LblTresc As System.Windows.Forms.Label
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As torlerel.PVDtPicker
    Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
    Friend WithEvents TxtNrDokumentu As System.Windows.Forms.TextBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents LblKontoBank As System.Windows.Forms.Label
    Friend WithEvents CboKontoBank As System.Windows.Forms.ComboBox
    Friend WithEvents LblRola As System.Windows.Forms.Label
    Friend WithEvents CboRola As System.Windows.Forms.ComboBox
    Friend WithEvents BtKontrahent As System.Windows.Forms.Button
    Friend WithEvents TxtKontrahent As System.Windows.Forms.Label
    Friend WithEvents TxtHelp As System.Windows.Forms.TextBox
End Class
