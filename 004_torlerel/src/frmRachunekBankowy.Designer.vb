Partial Class frmRachunekBankowy
    Inherits frmBaseDbItem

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

    Friend WithEvents LblSort As Label
    Friend WithEvents TxtSort As TextBox
    Friend WithEvents LblNazwa As Label
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents LblNazwaBanku As Label
    Friend WithEvents TxtNazwaBanku As TextBox
    Friend WithEvents LblNrRachunku As Label
    Friend WithEvents TxtNrRachunku As TextBox
    Friend WithEvents ChkRachunkiWirt As CheckBox
    Friend WithEvents LblNrKontaBank As Label
    Friend WithEvents TxtNrKontaBank As TextBox
    Friend WithEvents LblNrKontaRozr As Label
    Friend WithEvents TxtNrRachunkuGl As TextBox
    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRachunekBankowy))
        Me.BtNrKontaNieIdent = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.LblNrKontaNieIdent = New System.Windows.Forms.Label()
        Me.TxtNrKontaNieIdent = New System.Windows.Forms.TextBox()
        Me.LblFormatPliku = New System.Windows.Forms.Label()
        Me.CboFormatPlikuWb = New System.Windows.Forms.ComboBox()
        Me.BtNrKontaBank = New System.Windows.Forms.Button()
        Me.LblNrKontaRozr = New System.Windows.Forms.Label()
        Me.TxtNrRachunkuGl = New System.Windows.Forms.TextBox()
        Me.LblNrKontaBank = New System.Windows.Forms.Label()
        Me.TxtNrKontaBank = New System.Windows.Forms.TextBox()
        Me.ChkRachunkiWirt = New System.Windows.Forms.CheckBox()
        Me.LblNrRachunku = New System.Windows.Forms.Label()
        Me.TxtNrRachunku = New System.Windows.Forms.TextBox()
        Me.LblNazwaBanku = New System.Windows.Forms.Label()
        Me.TxtNazwaBanku = New System.Windows.Forms.TextBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabOgolne = New System.Windows.Forms.TabPage()
        Me.GBoxOgolne = New System.Windows.Forms.GroupBox()
        Me.TxtTytulWplaty = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboRejestrDokumentow = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabWirtualne = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtNrKontaPrzychody = New System.Windows.Forms.Button()
        Me.TxtNrKontaPrzychody = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtFormatPlikuInfo = New System.Windows.Forms.Button()
        Me.BtNrKontaKoszty = New System.Windows.Forms.Button()
        Me.TxtNrKontaKoszty = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabOgolne.SuspendLayout()
        Me.GBoxOgolne.SuspendLayout()
        Me.TabWirtualne.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.TabControl1)
        Me.PanelFill.Size = New System.Drawing.Size(563, 429)
        '
        'BtNrKontaNieIdent
        '
        Me.BtNrKontaNieIdent.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtNrKontaNieIdent.ImageIndex = 0
        Me.BtNrKontaNieIdent.ImageList = Me.ImgListBt
        Me.BtNrKontaNieIdent.Location = New System.Drawing.Point(499, 169)
        Me.BtNrKontaNieIdent.Name = "BtNrKontaNieIdent"
        Me.BtNrKontaNieIdent.Size = New System.Drawing.Size(28, 28)
        Me.BtNrKontaNieIdent.TabIndex = 17
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "Info.ICO")
        '
        'LblNrKontaNieIdent
        '
        Me.LblNrKontaNieIdent.AutoSize = True
        Me.LblNrKontaNieIdent.Location = New System.Drawing.Point(16, 149)
        Me.LblNrKontaNieIdent.Name = "LblNrKontaNieIdent"
        Me.LblNrKontaNieIdent.Size = New System.Drawing.Size(333, 17)
        Me.LblNrKontaNieIdent.TabIndex = 18
        Me.LblNrKontaNieIdent.Text = "Nr konta księgowego dla nie rozpoznanych operacji"
        '
        'TxtNrKontaNieIdent
        '
        Me.TxtNrKontaNieIdent.Enabled = False
        Me.TxtNrKontaNieIdent.Location = New System.Drawing.Point(16, 172)
        Me.TxtNrKontaNieIdent.MaxLength = 20
        Me.TxtNrKontaNieIdent.Name = "TxtNrKontaNieIdent"
        Me.TxtNrKontaNieIdent.Size = New System.Drawing.Size(477, 22)
        Me.TxtNrKontaNieIdent.TabIndex = 16
        Me.TxtNrKontaNieIdent.Tag = ""
        '
        'LblFormatPliku
        '
        Me.LblFormatPliku.AutoSize = True
        Me.LblFormatPliku.Location = New System.Drawing.Point(16, 22)
        Me.LblFormatPliku.Name = "LblFormatPliku"
        Me.LblFormatPliku.Size = New System.Drawing.Size(218, 17)
        Me.LblFormatPliku.TabIndex = 15
        Me.LblFormatPliku.Text = "Format bankowego pliku wymiany"
        '
        'CboFormatPlikuWb
        '
        Me.CboFormatPlikuWb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFormatPlikuWb.Location = New System.Drawing.Point(16, 44)
        Me.CboFormatPlikuWb.Name = "CboFormatPlikuWb"
        Me.CboFormatPlikuWb.Size = New System.Drawing.Size(476, 24)
        Me.CboFormatPlikuWb.TabIndex = 6
        '
        'BtNrKontaBank
        '
        Me.BtNrKontaBank.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtNrKontaBank.ImageIndex = 0
        Me.BtNrKontaBank.ImageList = Me.ImgListBt
        Me.BtNrKontaBank.Location = New System.Drawing.Point(499, 107)
        Me.BtNrKontaBank.Name = "BtNrKontaBank"
        Me.BtNrKontaBank.Size = New System.Drawing.Size(28, 28)
        Me.BtNrKontaBank.TabIndex = 9
        '
        'LblNrKontaRozr
        '
        Me.LblNrKontaRozr.Location = New System.Drawing.Point(15, 252)
        Me.LblNrKontaRozr.Name = "LblNrKontaRozr"
        Me.LblNrKontaRozr.Size = New System.Drawing.Size(463, 18)
        Me.LblNrKontaRozr.TabIndex = 13
        Me.LblNrKontaRozr.Text = "Pełny numer rachunku głównego (26 cyfr bez odstępów)"
        '
        'TxtNrRachunkuGl
        '
        Me.TxtNrRachunkuGl.Location = New System.Drawing.Point(15, 270)
        Me.TxtNrRachunkuGl.MaxLength = 26
        Me.TxtNrRachunkuGl.Name = "TxtNrRachunkuGl"
        Me.TxtNrRachunkuGl.Size = New System.Drawing.Size(512, 22)
        Me.TxtNrRachunkuGl.TabIndex = 7
        Me.TxtNrRachunkuGl.Tag = ""
        '
        'LblNrKontaBank
        '
        Me.LblNrKontaBank.AutoSize = True
        Me.LblNrKontaBank.Location = New System.Drawing.Point(16, 85)
        Me.LblNrKontaBank.Name = "LblNrKontaBank"
        Me.LblNrKontaBank.Size = New System.Drawing.Size(185, 17)
        Me.LblNrKontaBank.TabIndex = 11
        Me.LblNrKontaBank.Text = "Nr konta księgowego (bank)"
        '
        'TxtNrKontaBank
        '
        Me.TxtNrKontaBank.Enabled = False
        Me.TxtNrKontaBank.Location = New System.Drawing.Point(16, 110)
        Me.TxtNrKontaBank.MaxLength = 20
        Me.TxtNrKontaBank.Name = "TxtNrKontaBank"
        Me.TxtNrKontaBank.Size = New System.Drawing.Size(477, 22)
        Me.TxtNrKontaBank.TabIndex = 8
        Me.TxtNrKontaBank.Tag = ""
        '
        'ChkRachunkiWirt
        '
        Me.ChkRachunkiWirt.Location = New System.Drawing.Point(15, 148)
        Me.ChkRachunkiWirt.Name = "ChkRachunkiWirt"
        Me.ChkRachunkiWirt.Size = New System.Drawing.Size(245, 37)
        Me.ChkRachunkiWirt.TabIndex = 5
        Me.ChkRachunkiWirt.Text = "Obsługa rachunków wirtualnych"
        '
        'LblNrRachunku
        '
        Me.LblNrRachunku.Location = New System.Drawing.Point(15, 188)
        Me.LblNrRachunku.Name = "LblNrRachunku"
        Me.LblNrRachunku.Size = New System.Drawing.Size(512, 19)
        Me.LblNrRachunku.TabIndex = 9
        Me.LblNrRachunku.Text = "Nr rachunku"
        Me.LblNrRachunku.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNrRachunku
        '
        Me.TxtNrRachunku.Location = New System.Drawing.Point(15, 211)
        Me.TxtNrRachunku.MaxLength = 26
        Me.TxtNrRachunku.Name = "TxtNrRachunku"
        Me.TxtNrRachunku.Size = New System.Drawing.Size(512, 22)
        Me.TxtNrRachunku.TabIndex = 4
        Me.TxtNrRachunku.Tag = ""
        '
        'LblNazwaBanku
        '
        Me.LblNazwaBanku.Location = New System.Drawing.Point(15, 81)
        Me.LblNazwaBanku.Name = "LblNazwaBanku"
        Me.LblNazwaBanku.Size = New System.Drawing.Size(120, 14)
        Me.LblNazwaBanku.TabIndex = 7
        Me.LblNazwaBanku.Text = "Nazwa banku"
        '
        'TxtNazwaBanku
        '
        Me.TxtNazwaBanku.Location = New System.Drawing.Point(15, 100)
        Me.TxtNazwaBanku.MaxLength = 200
        Me.TxtNazwaBanku.Name = "TxtNazwaBanku"
        Me.TxtNazwaBanku.Size = New System.Drawing.Size(512, 22)
        Me.TxtNazwaBanku.TabIndex = 3
        Me.TxtNazwaBanku.Tag = ""
        '
        'LblSort
        '
        Me.LblSort.Location = New System.Drawing.Point(438, 21)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(72, 14)
        Me.LblSort.TabIndex = 5
        Me.LblSort.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(438, 40)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(89, 22)
        Me.TxtSort.TabIndex = 1
        Me.TxtSort.Tag = ""
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(15, 21)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(178, 14)
        Me.LblNazwa.TabIndex = 1
        Me.LblNazwa.Text = "Nazwa rachunku"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(15, 40)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(417, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabOgolne)
        Me.TabControl1.Controls.Add(Me.TabWirtualne)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(563, 429)
        Me.TabControl1.TabIndex = 103
        '
        'TabOgolne
        '
        Me.TabOgolne.Controls.Add(Me.GBoxOgolne)
        Me.TabOgolne.Location = New System.Drawing.Point(4, 25)
        Me.TabOgolne.Name = "TabOgolne"
        Me.TabOgolne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOgolne.Size = New System.Drawing.Size(555, 400)
        Me.TabOgolne.TabIndex = 0
        Me.TabOgolne.Text = "Ogólne"
        Me.TabOgolne.UseVisualStyleBackColor = True
        '
        'GBoxOgolne
        '
        Me.GBoxOgolne.Controls.Add(Me.LblNazwa)
        Me.GBoxOgolne.Controls.Add(Me.TxtTytulWplaty)
        Me.GBoxOgolne.Controls.Add(Me.Label3)
        Me.GBoxOgolne.Controls.Add(Me.ChkRachunkiWirt)
        Me.GBoxOgolne.Controls.Add(Me.CboRejestrDokumentow)
        Me.GBoxOgolne.Controls.Add(Me.Label1)
        Me.GBoxOgolne.Controls.Add(Me.TxtNazwa)
        Me.GBoxOgolne.Controls.Add(Me.TxtSort)
        Me.GBoxOgolne.Controls.Add(Me.LblSort)
        Me.GBoxOgolne.Controls.Add(Me.TxtNazwaBanku)
        Me.GBoxOgolne.Controls.Add(Me.LblNazwaBanku)
        Me.GBoxOgolne.Controls.Add(Me.LblNrKontaRozr)
        Me.GBoxOgolne.Controls.Add(Me.TxtNrRachunku)
        Me.GBoxOgolne.Controls.Add(Me.TxtNrRachunkuGl)
        Me.GBoxOgolne.Controls.Add(Me.LblNrRachunku)
        Me.GBoxOgolne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxOgolne.Location = New System.Drawing.Point(3, 3)
        Me.GBoxOgolne.Name = "GBoxOgolne"
        Me.GBoxOgolne.Size = New System.Drawing.Size(549, 394)
        Me.GBoxOgolne.TabIndex = 0
        Me.GBoxOgolne.TabStop = False
        '
        'TxtTytulWplaty
        '
        Me.TxtTytulWplaty.Location = New System.Drawing.Point(263, 339)
        Me.TxtTytulWplaty.MaxLength = 100
        Me.TxtTytulWplaty.Name = "TxtTytulWplaty"
        Me.TxtTytulWplaty.Size = New System.Drawing.Size(264, 22)
        Me.TxtTytulWplaty.TabIndex = 24
        Me.TxtTytulWplaty.Tag = "DEFAULT"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(263, 313)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(263, 17)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Domyślny tytuł wpłaty, np. ""eksploatacja"""
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboRejestrDokumentow
        '
        Me.CboRejestrDokumentow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrDokumentow.Location = New System.Drawing.Point(15, 339)
        Me.CboRejestrDokumentow.Name = "CboRejestrDokumentow"
        Me.CboRejestrDokumentow.Size = New System.Drawing.Size(231, 24)
        Me.CboRejestrDokumentow.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 313)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(212, 17)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Rejestr dokumentów księgowych"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TabWirtualne
        '
        Me.TabWirtualne.Controls.Add(Me.GroupBox1)
        Me.TabWirtualne.Location = New System.Drawing.Point(4, 25)
        Me.TabWirtualne.Name = "TabWirtualne"
        Me.TabWirtualne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabWirtualne.Size = New System.Drawing.Size(555, 400)
        Me.TabWirtualne.TabIndex = 1
        Me.TabWirtualne.Text = "Import operacji"
        Me.TabWirtualne.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtNrKontaPrzychody)
        Me.GroupBox1.Controls.Add(Me.TxtNrKontaPrzychody)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.BtFormatPlikuInfo)
        Me.GroupBox1.Controls.Add(Me.BtNrKontaKoszty)
        Me.GroupBox1.Controls.Add(Me.TxtNrKontaKoszty)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.BtNrKontaNieIdent)
        Me.GroupBox1.Controls.Add(Me.TxtNrKontaNieIdent)
        Me.GroupBox1.Controls.Add(Me.LblNrKontaNieIdent)
        Me.GroupBox1.Controls.Add(Me.TxtNrKontaBank)
        Me.GroupBox1.Controls.Add(Me.LblNrKontaBank)
        Me.GroupBox1.Controls.Add(Me.LblFormatPliku)
        Me.GroupBox1.Controls.Add(Me.BtNrKontaBank)
        Me.GroupBox1.Controls.Add(Me.CboFormatPlikuWb)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(549, 394)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'BtNrKontaPrzychody
        '
        Me.BtNrKontaPrzychody.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtNrKontaPrzychody.ImageIndex = 0
        Me.BtNrKontaPrzychody.ImageList = Me.ImgListBt
        Me.BtNrKontaPrzychody.Location = New System.Drawing.Point(499, 306)
        Me.BtNrKontaPrzychody.Name = "BtNrKontaPrzychody"
        Me.BtNrKontaPrzychody.Size = New System.Drawing.Size(28, 28)
        Me.BtNrKontaPrzychody.TabIndex = 28
        '
        'TxtNrKontaPrzychody
        '
        Me.TxtNrKontaPrzychody.Enabled = False
        Me.TxtNrKontaPrzychody.Location = New System.Drawing.Point(16, 309)
        Me.TxtNrKontaPrzychody.MaxLength = 20
        Me.TxtNrKontaPrzychody.Name = "TxtNrKontaPrzychody"
        Me.TxtNrKontaPrzychody.Size = New System.Drawing.Size(477, 22)
        Me.TxtNrKontaPrzychody.TabIndex = 27
        Me.TxtNrKontaPrzychody.Tag = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 285)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(337, 17)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Nr konta księgowego dla przychodów (np. odsetki +)"
        '
        'BtFormatPlikuInfo
        '
        Me.BtFormatPlikuInfo.ImageIndex = 1
        Me.BtFormatPlikuInfo.ImageList = Me.ImgListBt
        Me.BtFormatPlikuInfo.Location = New System.Drawing.Point(498, 41)
        Me.BtFormatPlikuInfo.Name = "BtFormatPlikuInfo"
        Me.BtFormatPlikuInfo.Size = New System.Drawing.Size(28, 28)
        Me.BtFormatPlikuInfo.TabIndex = 26
        Me.BtFormatPlikuInfo.Visible = False
        '
        'BtNrKontaKoszty
        '
        Me.BtNrKontaKoszty.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtNrKontaKoszty.ImageIndex = 0
        Me.BtNrKontaKoszty.ImageList = Me.ImgListBt
        Me.BtNrKontaKoszty.Location = New System.Drawing.Point(499, 237)
        Me.BtNrKontaKoszty.Name = "BtNrKontaKoszty"
        Me.BtNrKontaKoszty.Size = New System.Drawing.Size(28, 28)
        Me.BtNrKontaKoszty.TabIndex = 22
        '
        'TxtNrKontaKoszty
        '
        Me.TxtNrKontaKoszty.Enabled = False
        Me.TxtNrKontaKoszty.Location = New System.Drawing.Point(16, 240)
        Me.TxtNrKontaKoszty.MaxLength = 20
        Me.TxtNrKontaKoszty.Name = "TxtNrKontaKoszty"
        Me.TxtNrKontaKoszty.Size = New System.Drawing.Size(477, 22)
        Me.TxtNrKontaKoszty.TabIndex = 21
        Me.TxtNrKontaKoszty.Tag = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 216)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(306, 17)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Nr konta księgowego dla kosztów (np. prowizje)"
        '
        'frmRachunekBankowy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(563, 466)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRachunekBankowy"
        Me.Text = "Rachunek bankowy"
        Me.PanelFill.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabOgolne.ResumeLayout(False)
        Me.GBoxOgolne.ResumeLayout(False)
        Me.GBoxOgolne.PerformLayout()
        Me.TabWirtualne.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

  End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabOgolne As TabPage
    Friend WithEvents GBoxOgolne As GroupBox
    Friend WithEvents TabWirtualne As TabPage
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CboRejestrDokumentow As ComboBox
    Friend WithEvents BtNrKontaKoszty As Button
    Friend WithEvents TxtNrKontaKoszty As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtTytulWplaty As TextBox
    Friend WithEvents BtFormatPlikuInfo As Button
  Friend WithEvents ImgListBt As ImageList
  Friend WithEvents BtNrKontaBank As Button
  Friend WithEvents LblFormatPliku As Label
  Friend WithEvents BtNrKontaNieIdent As Button
  Friend WithEvents LblNrKontaNieIdent As Label
  Friend WithEvents TxtNrKontaNieIdent As TextBox
  Friend WithEvents BtNrKontaPrzychody As Button
  Friend WithEvents TxtNrKontaPrzychody As TextBox
  Friend WithEvents Label4 As Label
  Friend WithEvents CboFormatPlikuWb As ComboBox
End Class
