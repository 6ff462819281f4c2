<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRodzajDokumentuMagazynowego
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRodzajDokumentuMagazynowego))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblRodzaj = New System.Windows.Forms.Label()
        Me.CboRodzajDok = New System.Windows.Forms.ComboBox()
        Me.LblCenaOd = New System.Windows.Forms.Label()
        Me.CboVatOd = New System.Windows.Forms.ComboBox()
        Me.CboTyp = New System.Windows.Forms.ComboBox()
        Me.LblTyp = New System.Windows.Forms.Label()
        Me.LblSymbol = New System.Windows.Forms.Label()
        Me.TxtSymbol = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.ChkRejestrdokumentow = New System.Windows.Forms.CheckBox()
        Me.CboRejestrDokumentow = New System.Windows.Forms.ComboBox()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtKontoMatTow = New System.Windows.Forms.Label()
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabOgolne = New System.Windows.Forms.TabPage()
        Me.TabKsiegi = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbKontoPrzeciwMagazyn = New System.Windows.Forms.RadioButton()
        Me.LblKontoPrzeciwHelp = New System.Windows.Forms.Label()
        Me.BtKontoPrzeciwLista = New System.Windows.Forms.Button()
        Me.TxtKontoPrzeciwLista = New System.Windows.Forms.TextBox()
        Me.BtKontoPrzeciwWskazane = New System.Windows.Forms.Button()
        Me.RbKontoPrzeciwWskazane = New System.Windows.Forms.RadioButton()
        Me.TxtKontoPrzeciwWskazane = New System.Windows.Forms.Label()
        Me.RbKontoPrzeciwLista = New System.Windows.Forms.RadioButton()
        Me.GBoxKsiegi02 = New System.Windows.Forms.GroupBox()
        Me.BtKontoMatTow = New System.Windows.Forms.Button()
        Me.RbKontoMatTowWskazane = New System.Windows.Forms.RadioButton()
        Me.RbKontoMatTowMag = New System.Windows.Forms.RadioButton()
        Me.GBoxKsiegi = New System.Windows.Forms.GroupBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabOgolne.SuspendLayout()
        Me.TabKsiegi.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GBoxKsiegi02.SuspendLayout()
        Me.GBoxKsiegi.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(512, 599)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.LblRodzaj)
        Me.GBox.Controls.Add(Me.CboRodzajDok)
        Me.GBox.Controls.Add(Me.LblCenaOd)
        Me.GBox.Controls.Add(Me.CboVatOd)
        Me.GBox.Controls.Add(Me.CboTyp)
        Me.GBox.Controls.Add(Me.LblTyp)
        Me.GBox.Controls.Add(Me.LblSymbol)
        Me.GBox.Controls.Add(Me.TxtSymbol)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(3, 3)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(498, 564)
        Me.GBox.TabIndex = 3
        Me.GBox.TabStop = False
        '
        'LblSort
        '
        Me.LblSort.Location = New System.Drawing.Point(406, 22)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(71, 21)
        Me.LblSort.TabIndex = 34
        Me.LblSort.Text = "Kolejność"
        Me.LblSort.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(406, 47)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(71, 22)
        Me.TxtSort.TabIndex = 2
        Me.TxtSort.Tag = ""
        '
        'LblRodzaj
        '
        Me.LblRodzaj.Location = New System.Drawing.Point(249, 84)
        Me.LblRodzaj.Name = "LblRodzaj"
        Me.LblRodzaj.Size = New System.Drawing.Size(204, 26)
        Me.LblRodzaj.TabIndex = 32
        Me.LblRodzaj.Text = "Obsługuj jak dokument"
        Me.LblRodzaj.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboRodzajDok
        '
        Me.CboRodzajDok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajDok.Location = New System.Drawing.Point(252, 114)
        Me.CboRodzajDok.Name = "CboRodzajDok"
        Me.CboRodzajDok.Size = New System.Drawing.Size(225, 24)
        Me.CboRodzajDok.TabIndex = 6
        '
        'LblCenaOd
        '
        Me.LblCenaOd.Location = New System.Drawing.Point(15, 154)
        Me.LblCenaOd.Name = "LblCenaOd"
        Me.LblCenaOd.Size = New System.Drawing.Size(204, 26)
        Me.LblCenaOd.TabIndex = 30
        Me.LblCenaOd.Text = "Wartość vat licz od"
        Me.LblCenaOd.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboVatOd
        '
        Me.CboVatOd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVatOd.Location = New System.Drawing.Point(18, 184)
        Me.CboVatOd.Name = "CboVatOd"
        Me.CboVatOd.Size = New System.Drawing.Size(211, 24)
        Me.CboVatOd.TabIndex = 5
        '
        'CboTyp
        '
        Me.CboTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTyp.Location = New System.Drawing.Point(18, 114)
        Me.CboTyp.Name = "CboTyp"
        Me.CboTyp.Size = New System.Drawing.Size(211, 24)
        Me.CboTyp.TabIndex = 3
        '
        'LblTyp
        '
        Me.LblTyp.Location = New System.Drawing.Point(18, 93)
        Me.LblTyp.Name = "LblTyp"
        Me.LblTyp.Size = New System.Drawing.Size(192, 17)
        Me.LblTyp.TabIndex = 23
        Me.LblTyp.Text = "Skutek na magazynie"
        '
        'LblSymbol
        '
        Me.LblSymbol.Location = New System.Drawing.Point(18, 19)
        Me.LblSymbol.Name = "LblSymbol"
        Me.LblSymbol.Size = New System.Drawing.Size(62, 23)
        Me.LblSymbol.TabIndex = 17
        Me.LblSymbol.Text = "Symbol"
        Me.LblSymbol.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtSymbol
        '
        Me.TxtSymbol.Location = New System.Drawing.Point(18, 47)
        Me.TxtSymbol.MaxLength = 5
        Me.TxtSymbol.Name = "TxtSymbol"
        Me.TxtSymbol.Size = New System.Drawing.Size(58, 22)
        Me.TxtSymbol.TabIndex = 0
        Me.TxtSymbol.Tag = ""
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(86, 19)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(52, 23)
        Me.LblNazwa.TabIndex = 13
        Me.LblNazwa.Text = "Nazwa"
        Me.LblNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(86, 47)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(309, 22)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'ChkRejestrdokumentow
        '
        Me.ChkRejestrdokumentow.Location = New System.Drawing.Point(19, 23)
        Me.ChkRejestrdokumentow.Name = "ChkRejestrdokumentow"
        Me.ChkRejestrdokumentow.Size = New System.Drawing.Size(365, 23)
        Me.ChkRejestrdokumentow.TabIndex = 7
        Me.ChkRejestrdokumentow.Text = "Księguj w rejestrze dokumentów księgowych"
        '
        'CboRejestrDokumentow
        '
        Me.CboRejestrDokumentow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrDokumentow.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboRejestrDokumentow.Location = New System.Drawing.Point(19, 46)
        Me.CboRejestrDokumentow.Name = "CboRejestrDokumentow"
        Me.CboRejestrDokumentow.Size = New System.Drawing.Size(462, 24)
        Me.CboRejestrDokumentow.TabIndex = 8
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "SendMail.ico")
        Me.ImgListBt.Images.SetKeyName(2, "Print16.ico")
        Me.ImgListBt.Images.SetKeyName(3, "NewZapis.ico")
        '
        'TxtKontoMatTow
        '
        Me.TxtKontoMatTow.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoMatTow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtKontoMatTow.Location = New System.Drawing.Point(171, 76)
        Me.TxtKontoMatTow.Name = "TxtKontoMatTow"
        Me.TxtKontoMatTow.Size = New System.Drawing.Size(277, 22)
        Me.TxtKontoMatTow.TabIndex = 37
        Me.TxtKontoMatTow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.Tab)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(512, 599)
        Me.PnlMain.TabIndex = 45
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabOgolne)
        Me.Tab.Controls.Add(Me.TabKsiegi)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(512, 599)
        Me.Tab.TabIndex = 4
        '
        'TabOgolne
        '
        Me.TabOgolne.Controls.Add(Me.GBox)
        Me.TabOgolne.Location = New System.Drawing.Point(4, 25)
        Me.TabOgolne.Name = "TabOgolne"
        Me.TabOgolne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOgolne.Size = New System.Drawing.Size(504, 570)
        Me.TabOgolne.TabIndex = 0
        Me.TabOgolne.Text = "Ogólne"
        Me.TabOgolne.UseVisualStyleBackColor = True
        '
        'TabKsiegi
        '
        Me.TabKsiegi.Controls.Add(Me.GroupBox1)
        Me.TabKsiegi.Controls.Add(Me.GBoxKsiegi02)
        Me.TabKsiegi.Controls.Add(Me.GBoxKsiegi)
        Me.TabKsiegi.Location = New System.Drawing.Point(4, 25)
        Me.TabKsiegi.Name = "TabKsiegi"
        Me.TabKsiegi.Padding = New System.Windows.Forms.Padding(3)
        Me.TabKsiegi.Size = New System.Drawing.Size(504, 570)
        Me.TabKsiegi.TabIndex = 1
        Me.TabKsiegi.Text = "Księgowość"
        Me.TabKsiegi.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbKontoPrzeciwMagazyn)
        Me.GroupBox1.Controls.Add(Me.LblKontoPrzeciwHelp)
        Me.GroupBox1.Controls.Add(Me.BtKontoPrzeciwLista)
        Me.GroupBox1.Controls.Add(Me.TxtKontoPrzeciwLista)
        Me.GroupBox1.Controls.Add(Me.BtKontoPrzeciwWskazane)
        Me.GroupBox1.Controls.Add(Me.RbKontoPrzeciwWskazane)
        Me.GroupBox1.Controls.Add(Me.TxtKontoPrzeciwWskazane)
        Me.GroupBox1.Controls.Add(Me.RbKontoPrzeciwLista)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 235)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(498, 332)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Konto księgowe przeciwstawne dla konta materiałów / towarów"
        '
        'RbKontoPrzeciwMagazyn
        '
        Me.RbKontoPrzeciwMagazyn.AutoSize = True
        Me.RbKontoPrzeciwMagazyn.Location = New System.Drawing.Point(19, 39)
        Me.RbKontoPrzeciwMagazyn.Name = "RbKontoPrzeciwMagazyn"
        Me.RbKontoPrzeciwMagazyn.Size = New System.Drawing.Size(422, 21)
        Me.RbKontoPrzeciwMagazyn.TabIndex = 53
        Me.RbKontoPrzeciwMagazyn.TabStop = True
        Me.RbKontoPrzeciwMagazyn.Text = "Konto rozliczenia zakupu zdefiniowane na poziomie magazynu"
        Me.RbKontoPrzeciwMagazyn.UseVisualStyleBackColor = True
        '
        'LblKontoPrzeciwHelp
        '
        Me.LblKontoPrzeciwHelp.Location = New System.Drawing.Point(16, 194)
        Me.LblKontoPrzeciwHelp.Name = "LblKontoPrzeciwHelp"
        Me.LblKontoPrzeciwHelp.Size = New System.Drawing.Size(465, 96)
        Me.LblKontoPrzeciwHelp.TabIndex = 52
        Me.LblKontoPrzeciwHelp.Text = resources.GetString("LblKontoPrzeciwHelp.Text")
        '
        'BtKontoPrzeciwLista
        '
        Me.BtKontoPrzeciwLista.ImageIndex = 0
        Me.BtKontoPrzeciwLista.ImageList = Me.ImgListBt
        Me.BtKontoPrzeciwLista.Location = New System.Drawing.Point(452, 157)
        Me.BtKontoPrzeciwLista.Name = "BtKontoPrzeciwLista"
        Me.BtKontoPrzeciwLista.Size = New System.Drawing.Size(29, 26)
        Me.BtKontoPrzeciwLista.TabIndex = 51
        Me.BtKontoPrzeciwLista.TabStop = False
        Me.BtKontoPrzeciwLista.Tag = ""
        '
        'TxtKontoPrzeciwLista
        '
        Me.TxtKontoPrzeciwLista.Location = New System.Drawing.Point(19, 159)
        Me.TxtKontoPrzeciwLista.MaxLength = 150
        Me.TxtKontoPrzeciwLista.Name = "TxtKontoPrzeciwLista"
        Me.TxtKontoPrzeciwLista.Size = New System.Drawing.Size(429, 22)
        Me.TxtKontoPrzeciwLista.TabIndex = 50
        '
        'BtKontoPrzeciwWskazane
        '
        Me.BtKontoPrzeciwWskazane.ImageIndex = 0
        Me.BtKontoPrzeciwWskazane.ImageList = Me.ImgListBt
        Me.BtKontoPrzeciwWskazane.Location = New System.Drawing.Point(452, 84)
        Me.BtKontoPrzeciwWskazane.Name = "BtKontoPrzeciwWskazane"
        Me.BtKontoPrzeciwWskazane.Size = New System.Drawing.Size(29, 26)
        Me.BtKontoPrzeciwWskazane.TabIndex = 49
        Me.BtKontoPrzeciwWskazane.TabStop = False
        Me.BtKontoPrzeciwWskazane.Tag = ""
        '
        'RbKontoPrzeciwWskazane
        '
        Me.RbKontoPrzeciwWskazane.AutoSize = True
        Me.RbKontoPrzeciwWskazane.Location = New System.Drawing.Point(19, 86)
        Me.RbKontoPrzeciwWskazane.Name = "RbKontoPrzeciwWskazane"
        Me.RbKontoPrzeciwWskazane.Size = New System.Drawing.Size(134, 21)
        Me.RbKontoPrzeciwWskazane.TabIndex = 48
        Me.RbKontoPrzeciwWskazane.TabStop = True
        Me.RbKontoPrzeciwWskazane.Text = "Wskazane konto"
        Me.RbKontoPrzeciwWskazane.UseVisualStyleBackColor = True
        '
        'TxtKontoPrzeciwWskazane
        '
        Me.TxtKontoPrzeciwWskazane.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoPrzeciwWskazane.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtKontoPrzeciwWskazane.Location = New System.Drawing.Point(171, 86)
        Me.TxtKontoPrzeciwWskazane.Name = "TxtKontoPrzeciwWskazane"
        Me.TxtKontoPrzeciwWskazane.Size = New System.Drawing.Size(277, 22)
        Me.TxtKontoPrzeciwWskazane.TabIndex = 47
        Me.TxtKontoPrzeciwWskazane.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RbKontoPrzeciwLista
        '
        Me.RbKontoPrzeciwLista.AutoSize = True
        Me.RbKontoPrzeciwLista.Location = New System.Drawing.Point(19, 132)
        Me.RbKontoPrzeciwLista.Name = "RbKontoPrzeciwLista"
        Me.RbKontoPrzeciwLista.Size = New System.Drawing.Size(418, 21)
        Me.RbKontoPrzeciwLista.TabIndex = 45
        Me.RbKontoPrzeciwLista.TabStop = True
        Me.RbKontoPrzeciwLista.Text = "Przy emisji dokumentu poproś użytkownika o wskazanie konta"
        Me.RbKontoPrzeciwLista.UseVisualStyleBackColor = True
        '
        'GBoxKsiegi02
        '
        Me.GBoxKsiegi02.Controls.Add(Me.BtKontoMatTow)
        Me.GBoxKsiegi02.Controls.Add(Me.RbKontoMatTowWskazane)
        Me.GBoxKsiegi02.Controls.Add(Me.RbKontoMatTowMag)
        Me.GBoxKsiegi02.Controls.Add(Me.TxtKontoMatTow)
        Me.GBoxKsiegi02.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxKsiegi02.Location = New System.Drawing.Point(3, 108)
        Me.GBoxKsiegi02.Name = "GBoxKsiegi02"
        Me.GBoxKsiegi02.Size = New System.Drawing.Size(498, 127)
        Me.GBoxKsiegi02.TabIndex = 1
        Me.GBoxKsiegi02.TabStop = False
        Me.GBoxKsiegi02.Text = "Konto księgowe (materiały / towary)"
        '
        'BtKontoMatTow
        '
        Me.BtKontoMatTow.ImageIndex = 0
        Me.BtKontoMatTow.ImageList = Me.ImgListBt
        Me.BtKontoMatTow.Location = New System.Drawing.Point(452, 74)
        Me.BtKontoMatTow.Name = "BtKontoMatTow"
        Me.BtKontoMatTow.Size = New System.Drawing.Size(29, 26)
        Me.BtKontoMatTow.TabIndex = 46
        Me.BtKontoMatTow.TabStop = False
        Me.BtKontoMatTow.Tag = ""
        '
        'RbKontoMatTowWskazane
        '
        Me.RbKontoMatTowWskazane.AutoSize = True
        Me.RbKontoMatTowWskazane.Location = New System.Drawing.Point(19, 76)
        Me.RbKontoMatTowWskazane.Name = "RbKontoMatTowWskazane"
        Me.RbKontoMatTowWskazane.Size = New System.Drawing.Size(134, 21)
        Me.RbKontoMatTowWskazane.TabIndex = 45
        Me.RbKontoMatTowWskazane.TabStop = True
        Me.RbKontoMatTowWskazane.Text = "Wskazane konto"
        Me.RbKontoMatTowWskazane.UseVisualStyleBackColor = True
        '
        'RbKontoMatTowMag
        '
        Me.RbKontoMatTowMag.AutoSize = True
        Me.RbKontoMatTowMag.Location = New System.Drawing.Point(19, 36)
        Me.RbKontoMatTowMag.Name = "RbKontoMatTowMag"
        Me.RbKontoMatTowMag.Size = New System.Drawing.Size(363, 21)
        Me.RbKontoMatTowMag.TabIndex = 44
        Me.RbKontoMatTowMag.TabStop = True
        Me.RbKontoMatTowMag.Text = "Konto księgowe zdefiniowane na poziomie magazynu"
        Me.RbKontoMatTowMag.UseVisualStyleBackColor = True
        '
        'GBoxKsiegi
        '
        Me.GBoxKsiegi.Controls.Add(Me.CboRejestrDokumentow)
        Me.GBoxKsiegi.Controls.Add(Me.ChkRejestrdokumentow)
        Me.GBoxKsiegi.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxKsiegi.Location = New System.Drawing.Point(3, 3)
        Me.GBoxKsiegi.Name = "GBoxKsiegi"
        Me.GBoxKsiegi.Size = New System.Drawing.Size(498, 105)
        Me.GBoxKsiegi.TabIndex = 0
        Me.GBoxKsiegi.TabStop = False
        '
        'frmRodzajDokumentuMagazynowego
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(512, 636)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRodzajDokumentuMagazynowego"
        Me.Text = "Rodzaj dokumentu magazynowego"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.PnlMain.ResumeLayout(False)
        Me.Tab.ResumeLayout(False)
        Me.TabOgolne.ResumeLayout(False)
        Me.TabKsiegi.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GBoxKsiegi02.ResumeLayout(False)
        Me.GBoxKsiegi02.PerformLayout()
        Me.GBoxKsiegi.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents CboTyp As System.Windows.Forms.ComboBox
    Friend WithEvents LblTyp As System.Windows.Forms.Label
    Friend WithEvents ChkRejestrdokumentow As System.Windows.Forms.CheckBox
    Friend WithEvents LblSymbol As System.Windows.Forms.Label
    Friend WithEvents TxtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents CboRejestrDokumentow As System.Windows.Forms.ComboBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblCenaOd As System.Windows.Forms.Label
    Friend WithEvents CboVatOd As System.Windows.Forms.ComboBox
    Friend WithEvents LblRodzaj As System.Windows.Forms.Label
    Friend WithEvents CboRodzajDok As System.Windows.Forms.ComboBox
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents TxtKontoMatTow As System.Windows.Forms.Label
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabOgolne As System.Windows.Forms.TabPage
    Friend WithEvents TabKsiegi As System.Windows.Forms.TabPage
    Friend WithEvents GBoxKsiegi02 As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxKsiegi As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbKontoMatTowMag As System.Windows.Forms.RadioButton
    Friend WithEvents RbKontoPrzeciwLista As System.Windows.Forms.RadioButton
    Friend WithEvents BtKontoMatTow As System.Windows.Forms.Button
    Friend WithEvents RbKontoMatTowWskazane As System.Windows.Forms.RadioButton
    Friend WithEvents BtKontoPrzeciwWskazane As System.Windows.Forms.Button
    Friend WithEvents RbKontoPrzeciwWskazane As System.Windows.Forms.RadioButton
    Friend WithEvents TxtKontoPrzeciwWskazane As System.Windows.Forms.Label
    Friend WithEvents BtKontoPrzeciwLista As System.Windows.Forms.Button
    Friend WithEvents TxtKontoPrzeciwLista As System.Windows.Forms.TextBox
    Friend WithEvents LblKontoPrzeciwHelp As System.Windows.Forms.Label
    Friend WithEvents RbKontoPrzeciwMagazyn As System.Windows.Forms.RadioButton

End Class
