<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRodzajDokumentuSprzedazy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRodzajDokumentuSprzedazy))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.CboRodzajDokumentuMagazynowego = New System.Windows.Forms.ComboBox()
        Me.LblRodzajdokumentuMagazynowego = New System.Windows.Forms.Label()
        Me.LblCenaOd = New System.Windows.Forms.Label()
        Me.CboVatOd = New System.Windows.Forms.ComboBox()
        Me.CboSposobZaplaty = New System.Windows.Forms.ComboBox()
        Me.LblSposobZaplaty = New System.Windows.Forms.Label()
        Me.CboTyp = New System.Windows.Forms.ComboBox()
        Me.LblTyp = New System.Windows.Forms.Label()
        Me.TxtDniTerminuPlatnosci = New System.Windows.Forms.TextBox()
        Me.LblDniTerminuPlatnosci = New System.Windows.Forms.Label()
        Me.LblSymbol = New System.Windows.Forms.Label()
        Me.TxtSymbol = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.ChkRejestrVat = New System.Windows.Forms.CheckBox()
        Me.ChkRejestrdokumentow = New System.Windows.Forms.CheckBox()
        Me.CboRejestrVat = New System.Windows.Forms.ComboBox()
        Me.CboRejestrDokumentow = New System.Windows.Forms.ComboBox()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabOgolne = New System.Windows.Forms.TabPage()
        Me.TabKsiegi = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtKontoVatDelete = New System.Windows.Forms.Button()
        Me.BtKontoNettoDelete = New System.Windows.Forms.Button()
        Me.TxtKontoVat = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtKontoVat = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtKontoNetto = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtKontoNetto = New System.Windows.Forms.Button()
        Me.BtKontoBrutto = New System.Windows.Forms.Button()
        Me.TxtKontoBrutto = New System.Windows.Forms.Label()
        Me.GBoxKsiegi = New System.Windows.Forms.GroupBox()
        Me.LblZnacznikKsefOpis = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CboZnacznikKsef = New System.Windows.Forms.ComboBox()
        Me.LblJpk_V7_TypDokumentu = New System.Windows.Forms.Label()
        Me.CboJPK_TypDokumentu = New System.Windows.Forms.ComboBox()
        Me.CboVatOkres = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblTypVat = New System.Windows.Forms.Label()
        Me.CboTypVat = New System.Windows.Forms.ComboBox()
        Me.LblTypDokumentuKsefOpis = New System.Windows.Forms.Label()
        Me.ChkKsef = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabOgolne.SuspendLayout()
        Me.TabKsiegi.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GBoxKsiegi.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(486, 626)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.CboRodzajDokumentuMagazynowego)
        Me.GBox.Controls.Add(Me.LblRodzajdokumentuMagazynowego)
        Me.GBox.Controls.Add(Me.LblCenaOd)
        Me.GBox.Controls.Add(Me.CboVatOd)
        Me.GBox.Controls.Add(Me.CboSposobZaplaty)
        Me.GBox.Controls.Add(Me.LblSposobZaplaty)
        Me.GBox.Controls.Add(Me.CboTyp)
        Me.GBox.Controls.Add(Me.LblTyp)
        Me.GBox.Controls.Add(Me.TxtDniTerminuPlatnosci)
        Me.GBox.Controls.Add(Me.LblDniTerminuPlatnosci)
        Me.GBox.Controls.Add(Me.LblSymbol)
        Me.GBox.Controls.Add(Me.TxtSymbol)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(3, 3)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(473, 591)
        Me.GBox.TabIndex = 2
        Me.GBox.TabStop = False
        '
        'LblSort
        '
        Me.LblSort.Location = New System.Drawing.Point(384, 12)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(71, 21)
        Me.LblSort.TabIndex = 33
        Me.LblSort.Text = "Kolejność"
        Me.LblSort.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(384, 37)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(71, 22)
        Me.TxtSort.TabIndex = 2
        Me.TxtSort.Tag = ""
        '
        'CboRodzajDokumentuMagazynowego
        '
        Me.CboRodzajDokumentuMagazynowego.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajDokumentuMagazynowego.Location = New System.Drawing.Point(12, 220)
        Me.CboRodzajDokumentuMagazynowego.Name = "CboRodzajDokumentuMagazynowego"
        Me.CboRodzajDokumentuMagazynowego.Size = New System.Drawing.Size(443, 24)
        Me.CboRodzajDokumentuMagazynowego.TabIndex = 5
        '
        'LblRodzajdokumentuMagazynowego
        '
        Me.LblRodzajdokumentuMagazynowego.Location = New System.Drawing.Point(12, 199)
        Me.LblRodzajdokumentuMagazynowego.Name = "LblRodzajdokumentuMagazynowego"
        Me.LblRodzajdokumentuMagazynowego.Size = New System.Drawing.Size(333, 17)
        Me.LblRodzajdokumentuMagazynowego.TabIndex = 31
        Me.LblRodzajdokumentuMagazynowego.Text = "Rodzaj dokumentu wydania z magazynu"
        '
        'LblCenaOd
        '
        Me.LblCenaOd.Location = New System.Drawing.Point(241, 71)
        Me.LblCenaOd.Name = "LblCenaOd"
        Me.LblCenaOd.Size = New System.Drawing.Size(204, 17)
        Me.LblCenaOd.TabIndex = 28
        Me.LblCenaOd.Text = "Wartość vat licz od"
        '
        'CboVatOd
        '
        Me.CboVatOd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVatOd.Location = New System.Drawing.Point(241, 92)
        Me.CboVatOd.Name = "CboVatOd"
        Me.CboVatOd.Size = New System.Drawing.Size(214, 24)
        Me.CboVatOd.TabIndex = 4
        '
        'CboSposobZaplaty
        '
        Me.CboSposobZaplaty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposobZaplaty.Location = New System.Drawing.Point(241, 292)
        Me.CboSposobZaplaty.Name = "CboSposobZaplaty"
        Me.CboSposobZaplaty.Size = New System.Drawing.Size(214, 24)
        Me.CboSposobZaplaty.TabIndex = 12
        '
        'LblSposobZaplaty
        '
        Me.LblSposobZaplaty.Location = New System.Drawing.Point(241, 266)
        Me.LblSposobZaplaty.Name = "LblSposobZaplaty"
        Me.LblSposobZaplaty.Size = New System.Drawing.Size(159, 21)
        Me.LblSposobZaplaty.TabIndex = 26
        Me.LblSposobZaplaty.Text = "Sposób zapłaty"
        Me.LblSposobZaplaty.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboTyp
        '
        Me.CboTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTyp.Location = New System.Drawing.Point(14, 92)
        Me.CboTyp.Name = "CboTyp"
        Me.CboTyp.Size = New System.Drawing.Size(211, 24)
        Me.CboTyp.TabIndex = 3
        '
        'LblTyp
        '
        Me.LblTyp.Location = New System.Drawing.Point(14, 71)
        Me.LblTyp.Name = "LblTyp"
        Me.LblTyp.Size = New System.Drawing.Size(192, 17)
        Me.LblTyp.TabIndex = 23
        Me.LblTyp.Text = "Rodzaj dokumentu"
        '
        'TxtDniTerminuPlatnosci
        '
        Me.TxtDniTerminuPlatnosci.Location = New System.Drawing.Point(14, 292)
        Me.TxtDniTerminuPlatnosci.MaxLength = 3
        Me.TxtDniTerminuPlatnosci.Name = "TxtDniTerminuPlatnosci"
        Me.TxtDniTerminuPlatnosci.Size = New System.Drawing.Size(211, 22)
        Me.TxtDniTerminuPlatnosci.TabIndex = 11
        Me.TxtDniTerminuPlatnosci.Tag = ""
        Me.TxtDniTerminuPlatnosci.Text = "30"
        Me.TxtDniTerminuPlatnosci.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblDniTerminuPlatnosci
        '
        Me.LblDniTerminuPlatnosci.Location = New System.Drawing.Point(14, 266)
        Me.LblDniTerminuPlatnosci.Name = "LblDniTerminuPlatnosci"
        Me.LblDniTerminuPlatnosci.Size = New System.Drawing.Size(211, 21)
        Me.LblDniTerminuPlatnosci.TabIndex = 22
        Me.LblDniTerminuPlatnosci.Text = "Dni terminu płatn."
        Me.LblDniTerminuPlatnosci.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblSymbol
        '
        Me.LblSymbol.Location = New System.Drawing.Point(14, 9)
        Me.LblSymbol.Name = "LblSymbol"
        Me.LblSymbol.Size = New System.Drawing.Size(62, 23)
        Me.LblSymbol.TabIndex = 17
        Me.LblSymbol.Text = "Symbol"
        Me.LblSymbol.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtSymbol
        '
        Me.TxtSymbol.Location = New System.Drawing.Point(14, 37)
        Me.TxtSymbol.MaxLength = 5
        Me.TxtSymbol.Name = "TxtSymbol"
        Me.TxtSymbol.Size = New System.Drawing.Size(58, 22)
        Me.TxtSymbol.TabIndex = 0
        Me.TxtSymbol.Tag = ""
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(82, 9)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(52, 23)
        Me.LblNazwa.TabIndex = 13
        Me.LblNazwa.Text = "Nazwa"
        Me.LblNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(82, 37)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(292, 22)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'ChkRejestrVat
        '
        Me.ChkRejestrVat.Location = New System.Drawing.Point(15, 78)
        Me.ChkRejestrVat.Name = "ChkRejestrVat"
        Me.ChkRejestrVat.Size = New System.Drawing.Size(441, 23)
        Me.ChkRejestrVat.TabIndex = 8
        Me.ChkRejestrVat.Text = "Każdy dokument wprowadź do rejestru vat"
        '
        'ChkRejestrdokumentow
        '
        Me.ChkRejestrdokumentow.Location = New System.Drawing.Point(15, 19)
        Me.ChkRejestrdokumentow.Name = "ChkRejestrdokumentow"
        Me.ChkRejestrdokumentow.Size = New System.Drawing.Size(365, 23)
        Me.ChkRejestrdokumentow.TabIndex = 6
        Me.ChkRejestrdokumentow.Text = "Księguj w rejestrze dokumentów księgowych"
        '
        'CboRejestrVat
        '
        Me.CboRejestrVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrVat.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboRejestrVat.Location = New System.Drawing.Point(15, 101)
        Me.CboRejestrVat.Name = "CboRejestrVat"
        Me.CboRejestrVat.Size = New System.Drawing.Size(441, 24)
        Me.CboRejestrVat.TabIndex = 9
        '
        'CboRejestrDokumentow
        '
        Me.CboRejestrDokumentow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestrDokumentow.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboRejestrDokumentow.Location = New System.Drawing.Point(15, 42)
        Me.CboRejestrDokumentow.Name = "CboRejestrDokumentow"
        Me.CboRejestrDokumentow.Size = New System.Drawing.Size(441, 24)
        Me.CboRejestrDokumentow.TabIndex = 7
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabOgolne)
        Me.Tab.Controls.Add(Me.TabKsiegi)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(486, 626)
        Me.Tab.TabIndex = 3
        '
        'TabOgolne
        '
        Me.TabOgolne.Controls.Add(Me.GBox)
        Me.TabOgolne.Location = New System.Drawing.Point(4, 25)
        Me.TabOgolne.Name = "TabOgolne"
        Me.TabOgolne.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOgolne.Size = New System.Drawing.Size(479, 597)
        Me.TabOgolne.TabIndex = 0
        Me.TabOgolne.Text = "Ogólne"
        Me.TabOgolne.UseVisualStyleBackColor = True
        '
        'TabKsiegi
        '
        Me.TabKsiegi.Controls.Add(Me.GroupBox1)
        Me.TabKsiegi.Controls.Add(Me.GBoxKsiegi)
        Me.TabKsiegi.Location = New System.Drawing.Point(4, 25)
        Me.TabKsiegi.Name = "TabKsiegi"
        Me.TabKsiegi.Padding = New System.Windows.Forms.Padding(3)
        Me.TabKsiegi.Size = New System.Drawing.Size(478, 597)
        Me.TabKsiegi.TabIndex = 1
        Me.TabKsiegi.Text = "Księgowość"
        Me.TabKsiegi.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtKontoVatDelete)
        Me.GroupBox1.Controls.Add(Me.BtKontoNettoDelete)
        Me.GroupBox1.Controls.Add(Me.TxtKontoVat)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.BtKontoVat)
        Me.GroupBox1.Controls.Add(Me.TxtKontoNetto)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.BtKontoNetto)
        Me.GroupBox1.Controls.Add(Me.BtKontoBrutto)
        Me.GroupBox1.Controls.Add(Me.TxtKontoBrutto)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 387)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(472, 207)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dekretacja"
        '
        'BtKontoVatDelete
        '
        Me.BtKontoVatDelete.Image = My.Resources.Resources.Delete16
        Me.BtKontoVatDelete.Location = New System.Drawing.Point(427, 164)
        Me.BtKontoVatDelete.Name = "BtKontoVatDelete"
        Me.BtKontoVatDelete.Size = New System.Drawing.Size(29, 26)
        Me.BtKontoVatDelete.TabIndex = 59
        Me.BtKontoVatDelete.TabStop = False
        Me.BtKontoVatDelete.Tag = ""
        '
        'BtKontoNettoDelete
        '
        Me.BtKontoNettoDelete.Image = My.Resources.Resources.Delete16
        Me.BtKontoNettoDelete.Location = New System.Drawing.Point(427, 110)
        Me.BtKontoNettoDelete.Name = "BtKontoNettoDelete"
        Me.BtKontoNettoDelete.Size = New System.Drawing.Size(29, 26)
        Me.BtKontoNettoDelete.TabIndex = 58
        Me.BtKontoNettoDelete.TabStop = False
        Me.BtKontoNettoDelete.Tag = ""
        '
        'TxtKontoVat
        '
        Me.TxtKontoVat.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoVat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtKontoVat.Location = New System.Drawing.Point(15, 166)
        Me.TxtKontoVat.Name = "TxtKontoVat"
        Me.TxtKontoVat.Size = New System.Drawing.Size(369, 22)
        Me.TxtKontoVat.TabIndex = 57
        Me.TxtKontoVat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(131, 16)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "Konto MA (kwota vat)"
        '
        'BtKontoVat
        '
        Me.BtKontoVat.ImageIndex = 0
        Me.BtKontoVat.ImageList = Me.ImgListBt
        Me.BtKontoVat.Location = New System.Drawing.Point(392, 164)
        Me.BtKontoVat.Name = "BtKontoVat"
        Me.BtKontoVat.Size = New System.Drawing.Size(29, 26)
        Me.BtKontoVat.TabIndex = 55
        Me.BtKontoVat.TabStop = False
        Me.BtKontoVat.Tag = ""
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
        'TxtKontoNetto
        '
        Me.TxtKontoNetto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoNetto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtKontoNetto.Location = New System.Drawing.Point(15, 112)
        Me.TxtKontoNetto.Name = "TxtKontoNetto"
        Me.TxtKontoNetto.Size = New System.Drawing.Size(369, 22)
        Me.TxtKontoNetto.TabIndex = 54
        Me.TxtKontoNetto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 16)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "Konto MA (kwota netto)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 16)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Konto WN (kwota brutto)"
        '
        'BtKontoNetto
        '
        Me.BtKontoNetto.ImageIndex = 0
        Me.BtKontoNetto.ImageList = Me.ImgListBt
        Me.BtKontoNetto.Location = New System.Drawing.Point(392, 110)
        Me.BtKontoNetto.Name = "BtKontoNetto"
        Me.BtKontoNetto.Size = New System.Drawing.Size(29, 26)
        Me.BtKontoNetto.TabIndex = 51
        Me.BtKontoNetto.TabStop = False
        Me.BtKontoNetto.Tag = ""
        '
        'BtKontoBrutto
        '
        Me.BtKontoBrutto.ImageIndex = 0
        Me.BtKontoBrutto.ImageList = Me.ImgListBt
        Me.BtKontoBrutto.Location = New System.Drawing.Point(392, 56)
        Me.BtKontoBrutto.Name = "BtKontoBrutto"
        Me.BtKontoBrutto.Size = New System.Drawing.Size(29, 26)
        Me.BtKontoBrutto.TabIndex = 49
        Me.BtKontoBrutto.TabStop = False
        Me.BtKontoBrutto.Tag = ""
        '
        'TxtKontoBrutto
        '
        Me.TxtKontoBrutto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoBrutto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtKontoBrutto.Location = New System.Drawing.Point(15, 58)
        Me.TxtKontoBrutto.Name = "TxtKontoBrutto"
        Me.TxtKontoBrutto.Size = New System.Drawing.Size(369, 22)
        Me.TxtKontoBrutto.TabIndex = 47
        Me.TxtKontoBrutto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GBoxKsiegi
        '
        Me.GBoxKsiegi.Controls.Add(Me.LblTypDokumentuKsefOpis)
        Me.GBoxKsiegi.Controls.Add(Me.ChkKsef)
        Me.GBoxKsiegi.Controls.Add(Me.LblZnacznikKsefOpis)
        Me.GBoxKsiegi.Controls.Add(Me.Label4)
        Me.GBoxKsiegi.Controls.Add(Me.CboZnacznikKsef)
        Me.GBoxKsiegi.Controls.Add(Me.LblJpk_V7_TypDokumentu)
        Me.GBoxKsiegi.Controls.Add(Me.CboJPK_TypDokumentu)
        Me.GBoxKsiegi.Controls.Add(Me.CboVatOkres)
        Me.GBoxKsiegi.Controls.Add(Me.Label3)
        Me.GBoxKsiegi.Controls.Add(Me.LblTypVat)
        Me.GBoxKsiegi.Controls.Add(Me.CboTypVat)
        Me.GBoxKsiegi.Controls.Add(Me.CboRejestrDokumentow)
        Me.GBoxKsiegi.Controls.Add(Me.CboRejestrVat)
        Me.GBoxKsiegi.Controls.Add(Me.ChkRejestrdokumentow)
        Me.GBoxKsiegi.Controls.Add(Me.ChkRejestrVat)
        Me.GBoxKsiegi.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxKsiegi.Location = New System.Drawing.Point(3, 3)
        Me.GBoxKsiegi.Name = "GBoxKsiegi"
        Me.GBoxKsiegi.Size = New System.Drawing.Size(472, 384)
        Me.GBoxKsiegi.TabIndex = 0
        Me.GBoxKsiegi.TabStop = False
        '
        'LblZnacznikKsefOpis
        '
        Me.LblZnacznikKsefOpis.Location = New System.Drawing.Point(140, 257)
        Me.LblZnacznikKsefOpis.Name = "LblZnacznikKsefOpis"
        Me.LblZnacznikKsefOpis.Size = New System.Drawing.Size(316, 58)
        Me.LblZnacznikKsefOpis.TabIndex = 60
        Me.LblZnacznikKsefOpis.Text = "Nr Ksef"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 257)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(119, 16)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Ozn. JPK_VAT(3) - "
        '
        'CboZnacznikKsef
        '
        Me.CboZnacznikKsef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZnacznikKsef.Location = New System.Drawing.Point(15, 278)
        Me.CboZnacznikKsef.Name = "CboZnacznikKsef"
        Me.CboZnacznikKsef.Size = New System.Drawing.Size(119, 24)
        Me.CboZnacznikKsef.TabIndex = 58
        '
        'LblJpk_V7_TypDokumentu
        '
        Me.LblJpk_V7_TypDokumentu.AutoSize = True
        Me.LblJpk_V7_TypDokumentu.Location = New System.Drawing.Point(15, 320)
        Me.LblJpk_V7_TypDokumentu.Name = "LblJpk_V7_TypDokumentu"
        Me.LblJpk_V7_TypDokumentu.Size = New System.Drawing.Size(154, 16)
        Me.LblJpk_V7_TypDokumentu.TabIndex = 57
        Me.LblJpk_V7_TypDokumentu.Text = "Typ dokumentu (JPK V7)"
        '
        'CboJPK_TypDokumentu
        '
        Me.CboJPK_TypDokumentu.Items.AddRange(New Object() {"", "RO", "WEW", "FP"})
        Me.CboJPK_TypDokumentu.Location = New System.Drawing.Point(15, 341)
        Me.CboJPK_TypDokumentu.Name = "CboJPK_TypDokumentu"
        Me.CboJPK_TypDokumentu.Size = New System.Drawing.Size(106, 24)
        Me.CboJPK_TypDokumentu.TabIndex = 56
        '
        'CboVatOkres
        '
        Me.CboVatOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboVatOkres.Location = New System.Drawing.Point(235, 159)
        Me.CboVatOkres.Name = "CboVatOkres"
        Me.CboVatOkres.Size = New System.Drawing.Size(221, 24)
        Me.CboVatOkres.TabIndex = 54
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(235, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(216, 16)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Do rejestru vat wprowadź zgodnie z"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblTypVat
        '
        Me.LblTypVat.AutoSize = True
        Me.LblTypVat.Location = New System.Drawing.Point(12, 139)
        Me.LblTypVat.Name = "LblTypVat"
        Me.LblTypVat.Size = New System.Drawing.Size(123, 16)
        Me.LblTypVat.TabIndex = 53
        Me.LblTypVat.Text = "Rodzaj podatku vat"
        '
        'CboTypVat
        '
        Me.CboTypVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypVat.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboTypVat.Location = New System.Drawing.Point(15, 159)
        Me.CboTypVat.Name = "CboTypVat"
        Me.CboTypVat.Size = New System.Drawing.Size(216, 24)
        Me.CboTypVat.TabIndex = 12
        '
        'LblTypDokumentuKsefOpis
        '
        Me.LblTypDokumentuKsefOpis.Location = New System.Drawing.Point(140, 198)
        Me.LblTypDokumentuKsefOpis.Name = "LblTypDokumentuKsefOpis"
        Me.LblTypDokumentuKsefOpis.Size = New System.Drawing.Size(316, 53)
        Me.LblTypDokumentuKsefOpis.TabIndex = 62
        Me.LblTypDokumentuKsefOpis.Text = "Dokument nie Ksef"
        '
        'ChkKsef
        '
        Me.ChkKsef.AutoSize = True
        Me.ChkKsef.Location = New System.Drawing.Point(15, 198)
        Me.ChkKsef.Name = "ChkKsef"
        Me.ChkKsef.Size = New System.Drawing.Size(119, 20)
        Me.ChkKsef.TabIndex = 61
        Me.ChkKsef.Text = "Dokument Ksef"
        '
        'frmRodzajDokumentuSprzedazy
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(486, 663)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRodzajDokumentuSprzedazy"
        Me.Text = "Rodzaj dokumentu sprzedaży"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.TabOgolne.ResumeLayout(False)
        Me.TabKsiegi.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GBoxKsiegi.ResumeLayout(False)
        Me.GBoxKsiegi.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As GroupBox
    Friend WithEvents LblCenaOd As Label
    Friend WithEvents CboVatOd As ComboBox
    Friend WithEvents CboSposobZaplaty As ComboBox
    Friend WithEvents LblSposobZaplaty As Label
    Friend WithEvents CboTyp As ComboBox
    Friend WithEvents LblTyp As Label
    Friend WithEvents TxtDniTerminuPlatnosci As TextBox
    Friend WithEvents LblDniTerminuPlatnosci As Label
    Friend WithEvents ChkRejestrVat As CheckBox
    Friend WithEvents ChkRejestrdokumentow As CheckBox
    Friend WithEvents CboRejestrVat As ComboBox
    Friend WithEvents LblSymbol As Label
    Friend WithEvents TxtSymbol As TextBox
    Friend WithEvents CboRejestrDokumentow As ComboBox
    Friend WithEvents LblNazwa As Label
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents CboRodzajDokumentuMagazynowego As ComboBox
    Friend WithEvents LblRodzajdokumentuMagazynowego As Label
    Friend WithEvents LblSort As Label
    Friend WithEvents TxtSort As TextBox
    Friend WithEvents Tab As TabControl
    Friend WithEvents TabOgolne As TabPage
    Friend WithEvents TabKsiegi As TabPage
    Friend WithEvents GBoxKsiegi As GroupBox
    Friend WithEvents ImgListBt As ImageList
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents BtKontoNetto As Button
    Friend WithEvents BtKontoBrutto As Button
    Friend WithEvents TxtKontoBrutto As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtKontoVat As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents BtKontoVat As Button
    Friend WithEvents TxtKontoNetto As Label
    Friend WithEvents CboTypVat As ComboBox
    Friend WithEvents LblTypVat As Label
    Friend WithEvents CboVatOkres As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents LblJpk_V7_TypDokumentu As Label
    Friend WithEvents CboJPK_TypDokumentu As ComboBox
    Friend WithEvents BtKontoVatDelete As Button
    Friend WithEvents BtKontoNettoDelete As Button
    Friend WithEvents LblZnacznikKsefOpis As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents CboZnacznikKsef As ComboBox
    Friend WithEvents LblTypDokumentuKsefOpis As Label
    Friend WithEvents ChkKsef As CheckBox
End Class
