<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentCzynszowy
#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents GBoxSep01 As System.Windows.Forms.GroupBox
    Friend WithEvents LblSposobZaplaty As System.Windows.Forms.Label
    Friend WithEvents CboSposobZaplaty As System.Windows.Forms.ComboBox
    Friend WithEvents LblTresc As System.Windows.Forms.Label
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents LblTerminPlatnosci As System.Windows.Forms.Label
    Friend WithEvents DtTerminPlatnosci As torlerel.PVDtPicker
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As torlerel.PVDtPicker
    Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxPozycje As System.Windows.Forms.GroupBox
    Friend WithEvents ListVPozycje As System.Windows.Forms.ListView
    Friend WithEvents CHListVPozycjeLp As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeSkladnik As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeIlosc As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeJm As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeWrNetto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeWrVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeWrBrutto As System.Windows.Forms.ColumnHeader
    Friend WithEvents GBoxLokal As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxNaglowek As System.Windows.Forms.GroupBox
    Friend WithEvents TBarSkladniki As System.Windows.Forms.ToolBar
    Friend WithEvents TBarSkladnikiNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSkladnikiOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSkladnikiSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSkladnikiDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuSkladniki As torlerel.PVContextMenu
    Friend CtxMnuSkladnikiNew As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSkladnikiOpen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSkladnikiSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSkladnikiDelete As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents CtxNewSkladnik As torlerel.PVContextMenu
    Friend CtxNewSkladnikSkladnik As torlerel.PVContextMenu.CMenuItem
    Friend CtxNewSkladnikZestaw As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents ImgListListV As System.Windows.Forms.ImageList
    Friend WithEvents TxtNrDokumentu As System.Windows.Forms.TextBox
    Friend WithEvents CHListVPozycjeCena As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeStawkaVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents LblLokalPlatnikWlasciciel As System.Windows.Forms.Label
    Friend WithEvents BtLokalPlatnikWlasciciel As System.Windows.Forms.Button
    Friend WithEvents TxtLokalPlatnikWlasciciel As System.Windows.Forms.Label
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents LblDataSprzedazy As System.Windows.Forms.Label
    Friend WithEvents DtDataSprzedazy As torlerel.PVDtPicker
    Friend WithEvents TxtOdbiorca As System.Windows.Forms.Label
    Friend WithEvents BtOdbiorca As System.Windows.Forms.Button
    Friend WithEvents ChkOdbiorca As System.Windows.Forms.CheckBox
    Friend WithEvents ChkMpp As System.Windows.Forms.CheckBox
    Friend WithEvents TxtDni As System.Windows.Forms.Label
    Friend WithEvents CboTekst As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkOkresFa As System.Windows.Forms.CheckBox
    Friend WithEvents BtOkresFa As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtKsefNumber As System.Windows.Forms.TextBox
    Friend WithEvents DtDataDo As torlerel.PVDtPicker

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentCzynszowy))
        Me.GBoxLokal = New System.Windows.Forms.GroupBox
        Me.ChkOdbiorca = New System.Windows.Forms.CheckBox
        Me.TxtOdbiorca = New System.Windows.Forms.Label
        Me.BtOdbiorca = New System.Windows.Forms.Button
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtLokalPlatnikWlasciciel = New System.Windows.Forms.Label
        Me.LblLokalPlatnikWlasciciel = New System.Windows.Forms.Label
        Me.BtLokalPlatnikWlasciciel = New System.Windows.Forms.Button
        Me.GBoxNaglowek = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtOkresFa = New System.Windows.Forms.Button
        Me.ChkOkresFa = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CboTekst = New System.Windows.Forms.ComboBox
        Me.TxtDni = New System.Windows.Forms.Label
        Me.ChkMpp = New System.Windows.Forms.CheckBox
        Me.LblDataSprzedazy = New System.Windows.Forms.Label
        Me.DtDataSprzedazy = New torlerel.PVDtPicker
        Me.DtDataDo = New torlerel.PVDtPicker
        Me.DtDataOd = New torlerel.PVDtPicker
        Me.TxtKwota = New System.Windows.Forms.TextBox
        Me.LblKwota = New System.Windows.Forms.Label
        Me.GBoxSep01 = New System.Windows.Forms.GroupBox
        Me.LblSposobZaplaty = New System.Windows.Forms.Label
        Me.CboSposobZaplaty = New System.Windows.Forms.ComboBox
        Me.LblTresc = New System.Windows.Forms.Label
        Me.TxtTresc = New System.Windows.Forms.TextBox
        Me.LblTerminPlatnosci = New System.Windows.Forms.Label
        Me.DtTerminPlatnosci = New torlerel.PVDtPicker
        Me.LblDataDokumentu = New System.Windows.Forms.Label
        Me.DtDataDokumentu = New torlerel.PVDtPicker
        Me.LblNrDokumentu = New System.Windows.Forms.Label
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox
        Me.LblOkres = New System.Windows.Forms.Label
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TBarSkladniki = New System.Windows.Forms.ToolBar
        Me.TBarSkladnikiNew = New System.Windows.Forms.ToolBarButton
        Me.CtxNewSkladnik = New torlerel.PVContextMenu
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxNewSkladnikSkladnik = New torlerel.PVContextMenu.CMenuItem
        Me.CtxNewSkladnikZestaw = New torlerel.PVContextMenu.CMenuItem
        Me.TBarSkladnikiOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarSkladnikiSep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarSkladnikiDelete = New System.Windows.Forms.ToolBarButton
        Me.ListVPozycje = New System.Windows.Forms.ListView
        Me.CHListVPozycjeLp = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeSkladnik = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeIlosc = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeJm = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeCena = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeStawkaVat = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeWrNetto = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeWrVat = New System.Windows.Forms.ColumnHeader
        Me.CHListVPozycjeWrBrutto = New System.Windows.Forms.ColumnHeader
        Me.CtxMnuSkladniki = New torlerel.PVContextMenu
        Me.CtxMnuSkladnikiNew = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuSkladnikiOpen = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuSkladnikiSep01 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuSkladnikiDelete = New torlerel.PVContextMenu.CMenuItem
        Me.ImgListListV = New System.Windows.Forms.ImageList(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtKsefNumber = New System.Windows.Forms.TextBox
        Me.PanelFill.SuspendLayout()
        Me.GBoxLokal.SuspendLayout()
        Me.GBoxNaglowek.SuspendLayout()
        Me.GBoxPozycje.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxPozycje)
        Me.PanelFill.Controls.Add(Me.GBoxNaglowek)
        Me.PanelFill.Controls.Add(Me.GBoxLokal)
        Me.PanelFill.Size = New System.Drawing.Size(1031, 714)
        '
        'GBoxLokal
        '
        Me.GBoxLokal.Controls.Add(Me.ChkOdbiorca)
        Me.GBoxLokal.Controls.Add(Me.TxtOdbiorca)
        Me.GBoxLokal.Controls.Add(Me.BtOdbiorca)
        Me.GBoxLokal.Controls.Add(Me.TxtLokalPlatnikWlasciciel)
        Me.GBoxLokal.Controls.Add(Me.LblLokalPlatnikWlasciciel)
        Me.GBoxLokal.Controls.Add(Me.BtLokalPlatnikWlasciciel)
        Me.GBoxLokal.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxLokal.Location = New System.Drawing.Point(0, 0)
        Me.GBoxLokal.Name = "GBoxLokal"
        Me.GBoxLokal.Size = New System.Drawing.Size(1031, 148)
        Me.GBoxLokal.TabIndex = 101
        Me.GBoxLokal.TabStop = False
        '
        'ChkOdbiorca
        '
        Me.ChkOdbiorca.AutoSize = True
        Me.ChkOdbiorca.Location = New System.Drawing.Point(14, 73)
        Me.ChkOdbiorca.Name = "ChkOdbiorca"
        Me.ChkOdbiorca.Size = New System.Drawing.Size(215, 20)
        Me.ChkOdbiorca.TabIndex = 33
        Me.ChkOdbiorca.Text = "Odbiorca inny niż płatnik lokalu"
        Me.ChkOdbiorca.UseVisualStyleBackColor = True
        '
        'TxtOdbiorca
        '
        Me.TxtOdbiorca.BackColor = System.Drawing.SystemColors.Window
        Me.TxtOdbiorca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtOdbiorca.Location = New System.Drawing.Point(14, 97)
        Me.TxtOdbiorca.Name = "TxtOdbiorca"
        Me.TxtOdbiorca.Size = New System.Drawing.Size(970, 23)
        Me.TxtOdbiorca.TabIndex = 32
        Me.TxtOdbiorca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtOdbiorca
        '
        Me.BtOdbiorca.ImageIndex = 0
        Me.BtOdbiorca.ImageList = Me.ImgListBt
        Me.BtOdbiorca.Location = New System.Drawing.Point(990, 95)
        Me.BtOdbiorca.Name = "BtOdbiorca"
        Me.BtOdbiorca.Size = New System.Drawing.Size(29, 26)
        Me.BtOdbiorca.TabIndex = 30
        Me.BtOdbiorca.Tag = "ODBIORCA"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "Help16.ico")
        '
        'TxtLokalPlatnikWlasciciel
        '
        Me.TxtLokalPlatnikWlasciciel.BackColor = System.Drawing.SystemColors.Window
        Me.TxtLokalPlatnikWlasciciel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtLokalPlatnikWlasciciel.Location = New System.Drawing.Point(14, 37)
        Me.TxtLokalPlatnikWlasciciel.Name = "TxtLokalPlatnikWlasciciel"
        Me.TxtLokalPlatnikWlasciciel.Size = New System.Drawing.Size(970, 23)
        Me.TxtLokalPlatnikWlasciciel.TabIndex = 29
        Me.TxtLokalPlatnikWlasciciel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblLokalPlatnikWlasciciel
        '
        Me.LblLokalPlatnikWlasciciel.Location = New System.Drawing.Point(14, 18)
        Me.LblLokalPlatnikWlasciciel.Name = "LblLokalPlatnikWlasciciel"
        Me.LblLokalPlatnikWlasciciel.Size = New System.Drawing.Size(226, 14)
        Me.LblLokalPlatnikWlasciciel.TabIndex = 28
        Me.LblLokalPlatnikWlasciciel.Text = "Lokal / Płatnik / Właściciel"
        '
        'BtLokalPlatnikWlasciciel
        '
        Me.BtLokalPlatnikWlasciciel.ImageIndex = 0
        Me.BtLokalPlatnikWlasciciel.ImageList = Me.ImgListBt
        Me.BtLokalPlatnikWlasciciel.Location = New System.Drawing.Point(989, 35)
        Me.BtLokalPlatnikWlasciciel.Name = "BtLokalPlatnikWlasciciel"
        Me.BtLokalPlatnikWlasciciel.Size = New System.Drawing.Size(29, 26)
        Me.BtLokalPlatnikWlasciciel.TabIndex = 0
        Me.BtLokalPlatnikWlasciciel.Tag = "LOKAL"
        '
        'GBoxNaglowek
        '
        Me.GBoxNaglowek.Controls.Add(Me.Label3)
        Me.GBoxNaglowek.Controls.Add(Me.TxtKsefNumber)
        Me.GBoxNaglowek.Controls.Add(Me.Label2)
        Me.GBoxNaglowek.Controls.Add(Me.BtOkresFa)
        Me.GBoxNaglowek.Controls.Add(Me.ChkOkresFa)
        Me.GBoxNaglowek.Controls.Add(Me.Label1)
        Me.GBoxNaglowek.Controls.Add(Me.CboTekst)
        Me.GBoxNaglowek.Controls.Add(Me.TxtDni)
        Me.GBoxNaglowek.Controls.Add(Me.ChkMpp)
        Me.GBoxNaglowek.Controls.Add(Me.LblDataSprzedazy)
        Me.GBoxNaglowek.Controls.Add(Me.DtDataSprzedazy)
        Me.GBoxNaglowek.Controls.Add(Me.DtDataDo)
        Me.GBoxNaglowek.Controls.Add(Me.DtDataOd)
        Me.GBoxNaglowek.Controls.Add(Me.TxtKwota)
        Me.GBoxNaglowek.Controls.Add(Me.LblKwota)
        Me.GBoxNaglowek.Controls.Add(Me.GBoxSep01)
        Me.GBoxNaglowek.Controls.Add(Me.LblSposobZaplaty)
        Me.GBoxNaglowek.Controls.Add(Me.CboSposobZaplaty)
        Me.GBoxNaglowek.Controls.Add(Me.LblTresc)
        Me.GBoxNaglowek.Controls.Add(Me.TxtTresc)
        Me.GBoxNaglowek.Controls.Add(Me.LblTerminPlatnosci)
        Me.GBoxNaglowek.Controls.Add(Me.DtTerminPlatnosci)
        Me.GBoxNaglowek.Controls.Add(Me.LblDataDokumentu)
        Me.GBoxNaglowek.Controls.Add(Me.DtDataDokumentu)
        Me.GBoxNaglowek.Controls.Add(Me.LblNrDokumentu)
        Me.GBoxNaglowek.Controls.Add(Me.TxtNrDokumentu)
        Me.GBoxNaglowek.Controls.Add(Me.LblOkres)
        Me.GBoxNaglowek.Controls.Add(Me.CboOkres)
        Me.GBoxNaglowek.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxNaglowek.Location = New System.Drawing.Point(0, 148)
        Me.GBoxNaglowek.Name = "GBoxNaglowek"
        Me.GBoxNaglowek.Size = New System.Drawing.Size(1031, 187)
        Me.GBoxNaglowek.TabIndex = 102
        Me.GBoxNaglowek.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(458, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Dot. okresu od - do"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtOkresFa
        '
        Me.BtOkresFa.ImageIndex = 1
        Me.BtOkresFa.ImageList = Me.ImgListBt
        Me.BtOkresFa.Location = New System.Drawing.Point(672, 13)
        Me.BtOkresFa.Name = "BtOkresFa"
        Me.BtOkresFa.Size = New System.Drawing.Size(28, 23)
        Me.BtOkresFa.TabIndex = 49
        Me.BtOkresFa.Tag = "OKRESFA"
        Me.BtOkresFa.UseVisualStyleBackColor = True
        '
        'ChkOkresFa
        '
        Me.ChkOkresFa.AutoSize = True
        Me.ChkOkresFa.Location = New System.Drawing.Point(672, 39)
        Me.ChkOkresFa.Name = "ChkOkresFa"
        Me.ChkOkresFa.Size = New System.Drawing.Size(85, 20)
        Me.ChkOkresFa.TabIndex = 48
        Me.ChkOkresFa.Text = "Okres FA"
        Me.ChkOkresFa.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 16)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Dołącz tekst"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CboTekst
        '
        Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekst.Location = New System.Drawing.Point(17, 149)
        Me.CboTekst.Name = "CboTekst"
        Me.CboTekst.Size = New System.Drawing.Size(403, 24)
        Me.CboTekst.TabIndex = 46
        '
        'TxtDni
        '
        Me.TxtDni.AutoSize = True
        Me.TxtDni.Location = New System.Drawing.Point(596, 16)
        Me.TxtDni.Name = "TxtDni"
        Me.TxtDni.Size = New System.Drawing.Size(27, 16)
        Me.TxtDni.TabIndex = 45
        Me.TxtDni.Text = "Dni"
        '
        'ChkMpp
        '
        Me.ChkMpp.AutoSize = True
        Me.ChkMpp.Location = New System.Drawing.Point(776, 151)
        Me.ChkMpp.Name = "ChkMpp"
        Me.ChkMpp.Size = New System.Drawing.Size(230, 20)
        Me.ChkMpp.TabIndex = 44
        Me.ChkMpp.Text = "Mechanizm podzielonej płatności"
        Me.ChkMpp.UseVisualStyleBackColor = True
        '
        'LblDataSprzedazy
        '
        Me.LblDataSprzedazy.AutoSize = True
        Me.LblDataSprzedazy.Location = New System.Drawing.Point(213, 16)
        Me.LblDataSprzedazy.Name = "LblDataSprzedazy"
        Me.LblDataSprzedazy.Size = New System.Drawing.Size(67, 16)
        Me.LblDataSprzedazy.TabIndex = 43
        Me.LblDataSprzedazy.Text = "Data sprz."
        Me.LblDataSprzedazy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DtDataSprzedazy
        '
        Me.DtDataSprzedazy.CustomFormat = "yyyy-MM-dd"
        Me.DtDataSprzedazy.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataSprzedazy.Location = New System.Drawing.Point(213, 37)
        Me.DtDataSprzedazy.Name = "DtDataSprzedazy"
        Me.DtDataSprzedazy.Size = New System.Drawing.Size(100, 22)
        Me.DtDataSprzedazy.TabIndex = 42
        Me.DtDataSprzedazy.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(568, 37)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(100, 22)
        Me.DtDataDo.TabIndex = 5
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(461, 37)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(101, 22)
        Me.DtDataOd.TabIndex = 4
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'TxtKwota
        '
        Me.TxtKwota.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtKwota.Location = New System.Drawing.Point(898, 96)
        Me.TxtKwota.MaxLength = 12
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(120, 22)
        Me.TxtKwota.TabIndex = 37
        Me.TxtKwota.Text = "0,00"
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblKwota
        '
        Me.LblKwota.AutoSize = True
        Me.LblKwota.Location = New System.Drawing.Point(972, 75)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(43, 16)
        Me.LblKwota.TabIndex = 36
        Me.LblKwota.Text = "Kwota"
        Me.LblKwota.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GBoxSep01
        '
        Me.GBoxSep01.Location = New System.Drawing.Point(764, 10)
        Me.GBoxSep01.Name = "GBoxSep01"
        Me.GBoxSep01.Size = New System.Drawing.Size(5, 171)
        Me.GBoxSep01.TabIndex = 31
        Me.GBoxSep01.TabStop = False
        '
        'LblSposobZaplaty
        '
        Me.LblSposobZaplaty.AutoSize = True
        Me.LblSposobZaplaty.Location = New System.Drawing.Point(776, 16)
        Me.LblSposobZaplaty.Name = "LblSposobZaplaty"
        Me.LblSposobZaplaty.Size = New System.Drawing.Size(104, 16)
        Me.LblSposobZaplaty.TabIndex = 30
        Me.LblSposobZaplaty.Text = "Sposób zapłaty"
        Me.LblSposobZaplaty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CboSposobZaplaty
        '
        Me.CboSposobZaplaty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposobZaplaty.Location = New System.Drawing.Point(779, 37)
        Me.CboSposobZaplaty.Name = "CboSposobZaplaty"
        Me.CboSposobZaplaty.Size = New System.Drawing.Size(240, 24)
        Me.CboSposobZaplaty.TabIndex = 7
        '
        'LblTresc
        '
        Me.LblTresc.AutoSize = True
        Me.LblTresc.Location = New System.Drawing.Point(14, 73)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(42, 16)
        Me.LblTresc.TabIndex = 29
        Me.LblTresc.Text = "Treść"
        Me.LblTresc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtTresc
        '
        Me.TxtTresc.Location = New System.Drawing.Point(14, 93)
        Me.TxtTresc.MaxLength = 250
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(743, 22)
        Me.TxtTresc.TabIndex = 6
        '
        'LblTerminPlatnosci
        '
        Me.LblTerminPlatnosci.AutoSize = True
        Me.LblTerminPlatnosci.Location = New System.Drawing.Point(776, 75)
        Me.LblTerminPlatnosci.Name = "LblTerminPlatnosci"
        Me.LblTerminPlatnosci.Size = New System.Drawing.Size(87, 16)
        Me.LblTerminPlatnosci.TabIndex = 28
        Me.LblTerminPlatnosci.Text = "Termin płatn."
        Me.LblTerminPlatnosci.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DtTerminPlatnosci
        '
        Me.DtTerminPlatnosci.CustomFormat = "yyyy-MM-dd"
        Me.DtTerminPlatnosci.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTerminPlatnosci.Location = New System.Drawing.Point(776, 96)
        Me.DtTerminPlatnosci.Name = "DtTerminPlatnosci"
        Me.DtTerminPlatnosci.Size = New System.Drawing.Size(116, 22)
        Me.DtTerminPlatnosci.TabIndex = 8
        Me.DtTerminPlatnosci.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.AutoSize = True
        Me.LblDataDokumentu.Location = New System.Drawing.Point(107, 16)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(65, 16)
        Me.LblDataDokumentu.TabIndex = 27
        Me.LblDataDokumentu.Text = "Data dok."
        Me.LblDataDokumentu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(110, 37)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(97, 22)
        Me.DtDataDokumentu.TabIndex = 2
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.AutoSize = True
        Me.LblNrDokumentu.Location = New System.Drawing.Point(316, 16)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(90, 16)
        Me.LblNrDokumentu.TabIndex = 24
        Me.LblNrDokumentu.Text = "Nr dokumentu"
        Me.LblNrDokumentu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(319, 37)
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(136, 22)
        Me.TxtNrDokumentu.TabIndex = 3
        Me.TxtNrDokumentu.Tag = "DEFAULT"
        '
        'LblOkres
        '
        Me.LblOkres.AutoSize = True
        Me.LblOkres.Location = New System.Drawing.Point(14, 16)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(43, 16)
        Me.LblOkres.TabIndex = 20
        Me.LblOkres.Text = "Okres"
        Me.LblOkres.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(14, 37)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(90, 24)
        Me.CboOkres.TabIndex = 1
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.Add(Me.Panel1)
        Me.GBoxPozycje.Controls.Add(Me.ListVPozycje)
        Me.GBoxPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxPozycje.Location = New System.Drawing.Point(0, 335)
        Me.GBoxPozycje.Name = "GBoxPozycje"
        Me.GBoxPozycje.Size = New System.Drawing.Size(1031, 379)
        Me.GBoxPozycje.TabIndex = 103
        Me.GBoxPozycje.TabStop = False
        Me.GBoxPozycje.Text = "Pozycje"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TBarSkladniki)
        Me.Panel1.Location = New System.Drawing.Point(14, 18)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 33)
        Me.Panel1.TabIndex = 10
        '
        'TBarSkladniki
        '
        Me.TBarSkladniki.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarSkladniki.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarSkladnikiNew, Me.TBarSkladnikiOpen, Me.TBarSkladnikiSep01, Me.TBarSkladnikiDelete})
        Me.TBarSkladniki.Divider = False
        Me.TBarSkladniki.DropDownArrows = True
        Me.TBarSkladniki.ImageList = Me.ImgListTb
        Me.TBarSkladniki.Location = New System.Drawing.Point(0, 0)
        Me.TBarSkladniki.Name = "TBarSkladniki"
        Me.TBarSkladniki.ShowToolTips = True
        Me.TBarSkladniki.Size = New System.Drawing.Size(240, 26)
        Me.TBarSkladniki.TabIndex = 9
        '
        'TBarSkladnikiNew
        '
        Me.TBarSkladnikiNew.DropDownMenu = Me.CtxNewSkladnik
        Me.TBarSkladnikiNew.ImageIndex = 0
        Me.TBarSkladnikiNew.Name = "TBarSkladnikiNew"
        Me.TBarSkladnikiNew.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.TBarSkladnikiNew.Tag = "NEWSKLADNIK"
        Me.TBarSkladnikiNew.ToolTipText = "Dodaj składnik"
        '
        'CtxNewSkladnik
        '
        Me.CtxNewSkladnik.ImageList = Me.ImgListTb
        Me.CtxNewSkladnik.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxNewSkladnikSkladnik, Me.CtxNewSkladnikZestaw})
        '
        'ImgListTb
        '
        Me.ImgListTb.ImageStream = CType(resources.GetObject("ImgListTb.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTb.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTb.Images.SetKeyName(0, "")
        Me.ImgListTb.Images.SetKeyName(1, "")
        Me.ImgListTb.Images.SetKeyName(2, "")
        Me.ImgListTb.Images.SetKeyName(3, "")
        Me.ImgListTb.Images.SetKeyName(4, "")
        '
        'CtxNewSkladnikSkladnik
        '
        Me.CtxNewSkladnikSkladnik.ImageIndex = 0
        Me.CtxNewSkladnikSkladnik.Index = 0
        Me.CtxNewSkladnikSkladnik.OwnerDraw = True
        Me.CtxNewSkladnikSkladnik.Tag = "NEWSKLADNIK"
        Me.CtxNewSkladnikSkladnik.Text = "Dodaj składnik"
        '
        'CtxNewSkladnikZestaw
        '
        Me.CtxNewSkladnikZestaw.ImageIndex = 1
        Me.CtxNewSkladnikZestaw.Index = 1
        Me.CtxNewSkladnikZestaw.OwnerDraw = True
        Me.CtxNewSkladnikZestaw.Tag = "NEWZESTAW"
        Me.CtxNewSkladnikZestaw.Text = "Dodaj zestaw składników"
        '
        'TBarSkladnikiOpen
        '
        Me.TBarSkladnikiOpen.ImageIndex = 2
        Me.TBarSkladnikiOpen.Name = "TBarSkladnikiOpen"
        Me.TBarSkladnikiOpen.Tag = "OPENSKLADNIK"
        Me.TBarSkladnikiOpen.ToolTipText = "Edycja"
        '
        'TBarSkladnikiSep01
        '
        Me.TBarSkladnikiSep01.Name = "TBarSkladnikiSep01"
        Me.TBarSkladnikiSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarSkladnikiDelete
        '
        Me.TBarSkladnikiDelete.ImageIndex = 3
        Me.TBarSkladnikiDelete.Name = "TBarSkladnikiDelete"
        Me.TBarSkladnikiDelete.Tag = "DELETESKLADNIK"
        Me.TBarSkladnikiDelete.ToolTipText = "Usuń"
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVPozycjeLp, Me.CHListVPozycjeSkladnik, Me.CHListVPozycjeIlosc, Me.CHListVPozycjeJm, Me.CHListVPozycjeCena, Me.CHListVPozycjeStawkaVat, Me.CHListVPozycjeWrNetto, Me.CHListVPozycjeWrVat, Me.CHListVPozycjeWrBrutto})
        Me.ListVPozycje.ContextMenu = Me.CtxMnuSkladniki
        Me.ListVPozycje.FullRowSelect = True
        Me.ListVPozycje.HideSelection = False
        Me.ListVPozycje.Location = New System.Drawing.Point(14, 51)
        Me.ListVPozycje.MultiSelect = False
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(1001, 316)
        Me.ListVPozycje.SmallImageList = Me.ImgListListV
        Me.ListVPozycje.TabIndex = 9
        Me.ListVPozycje.UseCompatibleStateImageBehavior = False
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'CHListVPozycjeLp
        '
        Me.CHListVPozycjeLp.Text = "Lp"
        Me.CHListVPozycjeLp.Width = 40
        '
        'CHListVPozycjeSkladnik
        '
        Me.CHListVPozycjeSkladnik.Text = "Nazwa składnika"
        Me.CHListVPozycjeSkladnik.Width = 250
        '
        'CHListVPozycjeIlosc
        '
        Me.CHListVPozycjeIlosc.Text = "Ilość"
        Me.CHListVPozycjeIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeIlosc.Width = 80
        '
        'CHListVPozycjeJm
        '
        Me.CHListVPozycjeJm.Text = "J.m."
        Me.CHListVPozycjeJm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CHListVPozycjeCena
        '
        Me.CHListVPozycjeCena.Text = "Cena"
        Me.CHListVPozycjeCena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeCena.Width = 80
        '
        'CHListVPozycjeStawkaVat
        '
        Me.CHListVPozycjeStawkaVat.Text = "St. vat"
        Me.CHListVPozycjeStawkaVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CHListVPozycjeWrNetto
        '
        Me.CHListVPozycjeWrNetto.Text = "Wart. netto"
        Me.CHListVPozycjeWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeWrNetto.Width = 100
        '
        'CHListVPozycjeWrVat
        '
        Me.CHListVPozycjeWrVat.Text = "Wart. vat"
        Me.CHListVPozycjeWrVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeWrVat.Width = 100
        '
        'CHListVPozycjeWrBrutto
        '
        Me.CHListVPozycjeWrBrutto.Text = "Wart. brutto"
        Me.CHListVPozycjeWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeWrBrutto.Width = 100
        '
        'CtxMnuSkladniki
        '
        Me.CtxMnuSkladniki.ImageList = Me.ImgListTb
        Me.CtxMnuSkladniki.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuSkladnikiNew, Me.CtxMnuSkladnikiOpen, Me.CtxMnuSkladnikiSep01, Me.CtxMnuSkladnikiDelete})
        '
        'CtxMnuSkladnikiNew
        '
        Me.CtxMnuSkladnikiNew.ImageIndex = 0
        Me.CtxMnuSkladnikiNew.Index = 0
        Me.CtxMnuSkladnikiNew.OwnerDraw = True
        Me.CtxMnuSkladnikiNew.Tag = "NEWSKLADNIK"
        Me.CtxMnuSkladnikiNew.Text = "Dodaj"
        '
        'CtxMnuSkladnikiOpen
        '
        Me.CtxMnuSkladnikiOpen.ImageIndex = 2
        Me.CtxMnuSkladnikiOpen.Index = 1
        Me.CtxMnuSkladnikiOpen.OwnerDraw = True
        Me.CtxMnuSkladnikiOpen.Tag = "OPENSKLADNIK"
        Me.CtxMnuSkladnikiOpen.Text = "Edycja"
        '
        'CtxMnuSkladnikiSep01
        '
        Me.CtxMnuSkladnikiSep01.Index = 2
        Me.CtxMnuSkladnikiSep01.Tag = ""
        Me.CtxMnuSkladnikiSep01.Text = "-"
        '
        'CtxMnuSkladnikiDelete
        '
        Me.CtxMnuSkladnikiDelete.ImageIndex = 3
        Me.CtxMnuSkladnikiDelete.Index = 3
        Me.CtxMnuSkladnikiDelete.OwnerDraw = True
        Me.CtxMnuSkladnikiDelete.Tag = "DELETESKLADNIK"
        Me.CtxMnuSkladnikiDelete.Text = "Usuń"
        '
        'ImgListListV
        '
        Me.ImgListListV.ImageStream = CType(resources.GetObject("ImgListListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListListV.Images.SetKeyName(0, "")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(423, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 16)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Nr Ksef"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtKsefNumber
        '
        Me.TxtKsefNumber.Location = New System.Drawing.Point(426, 151)
        Me.TxtKsefNumber.MaxLength = 50
        Me.TxtKsefNumber.Name = "TxtKsefNumber"
        Me.TxtKsefNumber.Size = New System.Drawing.Size(331, 22)
        Me.TxtKsefNumber.TabIndex = 51
        Me.TxtKsefNumber.TabStop = False
        Me.TxtKsefNumber.Tag = ""
        '
        'frmDokumentCzynszowy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(1031, 751)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDokumentCzynszowy"
        Me.Text = "Dokument czynszowy"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxLokal.ResumeLayout(False)
        Me.GBoxLokal.PerformLayout()
        Me.GBoxNaglowek.ResumeLayout(False)
        Me.GBoxNaglowek.PerformLayout()
        Me.GBoxPozycje.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
