<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentPozaksiegowy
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentPozaksiegowy))
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.LblTypDokumentu = New System.Windows.Forms.Label()
        Me.CboTypDokumentu = New System.Windows.Forms.ComboBox()
        Me.DtTerminPlatnosci = New PVDtPicker()
        Me.LblTerminPlatnosci = New System.Windows.Forms.Label()
        Me.LblDataZdarzenia = New System.Windows.Forms.Label()
        Me.DtDataZdarzenia = New PVDtPicker()
        Me.LblTresc = New System.Windows.Forms.Label()
        Me.TxtTresc = New System.Windows.Forms.TextBox()
        Me.LblDataDokumentu = New System.Windows.Forms.Label()
        Me.DtDataDokumentu = New PVDtPicker()
        Me.LblNrDokumentu = New System.Windows.Forms.Label()
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox()
        Me.LblOkres = New System.Windows.Forms.Label()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListListV = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox()
        Me.BtWzorzec = New System.Windows.Forms.Button()
        Me.LblTypZapisu = New System.Windows.Forms.Label()
        Me.CtlZapis = New PVZapisPozaksiegowy()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtDelete = New System.Windows.Forms.Button()
        Me.BtNew = New System.Windows.Forms.Button()
        Me.ListVPozycje = New System.Windows.Forms.ListView()
        Me.CHListVPozycjeLp = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeKonto = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeKwota = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeTypZapisu = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeOpis = New System.Windows.Forms.ColumnHeader()
        Me.CtxMnuRozach = New PVContextMenu()
        Me.IListCtxMnuRozrach = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuRozachRozliczenia = New PVContextMenu.CMenuItem()
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.PnlPozycje = New System.Windows.Forms.Panel()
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
        Me.GBoxTop.SuspendLayout()
        Me.GBoxPozycje.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.PnlPozycje.SuspendLayout()
        Me.PnlVat.SuspendLayout()
        Me.GBoxVat.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlVat)
        Me.PanelFill.Controls.Add(Me.PnlPozycje)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(774, 449)
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.LblTypDokumentu)
        Me.GBoxTop.Controls.Add(Me.CboTypDokumentu)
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
        Me.GBoxTop.Size = New System.Drawing.Size(774, 134)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        '
        'LblTypDokumentu
        '
        Me.LblTypDokumentu.Location = New System.Drawing.Point(130, 18)
        Me.LblTypDokumentu.Name = "LblTypDokumentu"
        Me.LblTypDokumentu.Size = New System.Drawing.Size(187, 14)
        Me.LblTypDokumentu.TabIndex = 59
        Me.LblTypDokumentu.Text = "Rodzaj dokumentu"
        '
        'CboTypDokumentu
        '
        Me.CboTypDokumentu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypDokumentu.Location = New System.Drawing.Point(130, 37)
        Me.CboTypDokumentu.Name = "CboTypDokumentu"
        Me.CboTypDokumentu.Size = New System.Drawing.Size(316, 24)
        Me.CboTypDokumentu.TabIndex = 1
        '
        'DtTerminPlatnosci
        '
        Me.DtTerminPlatnosci.CustomFormat = "yyyy-MM-dd"
        Me.DtTerminPlatnosci.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTerminPlatnosci.Location = New System.Drawing.Point(245, 92)
        Me.DtTerminPlatnosci.Name = "DtTerminPlatnosci"
        Me.DtTerminPlatnosci.Size = New System.Drawing.Size(101, 22)
        Me.DtTerminPlatnosci.TabIndex = 5
        Me.DtTerminPlatnosci.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblTerminPlatnosci
        '
        Me.LblTerminPlatnosci.Location = New System.Drawing.Point(240, 74)
        Me.LblTerminPlatnosci.Name = "LblTerminPlatnosci"
        Me.LblTerminPlatnosci.Size = New System.Drawing.Size(101, 14)
        Me.LblTerminPlatnosci.TabIndex = 57
        Me.LblTerminPlatnosci.Text = "Termin płatn."
        '
        'LblDataZdarzenia
        '
        Me.LblDataZdarzenia.Location = New System.Drawing.Point(130, 74)
        Me.LblDataZdarzenia.Name = "LblDataZdarzenia"
        Me.LblDataZdarzenia.Size = New System.Drawing.Size(105, 14)
        Me.LblDataZdarzenia.TabIndex = 54
        Me.LblDataZdarzenia.Text = "Data zdarzenia"
        '
        'DtDataZdarzenia
        '
        Me.DtDataZdarzenia.CustomFormat = "yyyy-MM-dd"
        Me.DtDataZdarzenia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataZdarzenia.Location = New System.Drawing.Point(130, 92)
        Me.DtDataZdarzenia.Name = "DtDataZdarzenia"
        Me.DtDataZdarzenia.Size = New System.Drawing.Size(100, 22)
        Me.DtDataZdarzenia.TabIndex = 4
        Me.DtDataZdarzenia.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblTresc
        '
        Me.LblTresc.Location = New System.Drawing.Point(360, 74)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(72, 14)
        Me.LblTresc.TabIndex = 48
        Me.LblTresc.Text = "Treść"
        '
        'TxtTresc
        '
        Me.TxtTresc.Location = New System.Drawing.Point(360, 92)
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(396, 22)
        Me.TxtTresc.TabIndex = 6
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.Location = New System.Drawing.Point(14, 74)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(106, 14)
        Me.LblDataDokumentu.TabIndex = 46
        Me.LblDataDokumentu.Text = "Data dokumentu"
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(14, 92)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(101, 22)
        Me.DtDataDokumentu.TabIndex = 3
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.Location = New System.Drawing.Point(461, 18)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(173, 14)
        Me.LblNrDokumentu.TabIndex = 43
        Me.LblNrDokumentu.Text = "Nr dokumentu"
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(461, 37)
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(295, 22)
        Me.TxtNrDokumentu.TabIndex = 2
        Me.TxtNrDokumentu.Tag = "DEFAULT"
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(14, 18)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(96, 14)
        Me.LblOkres.TabIndex = 39
        Me.LblOkres.Text = "Okres"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(14, 37)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(101, 24)
        Me.CboOkres.TabIndex = 0
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'ImgListListV
        '
        Me.ImgListListV.ImageStream = CType(resources.GetObject("ImgListListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListListV.Images.SetKeyName(0, "")
        Me.ImgListListV.Images.SetKeyName(1, "")
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.Add(Me.BtWzorzec)
        Me.GBoxPozycje.Controls.Add(Me.LblTypZapisu)
        Me.GBoxPozycje.Controls.Add(Me.CtlZapis)
        Me.GBoxPozycje.Controls.Add(Me.Label4)
        Me.GBoxPozycje.Controls.Add(Me.Label3)
        Me.GBoxPozycje.Controls.Add(Me.Label2)
        Me.GBoxPozycje.Controls.Add(Me.Label1)
        Me.GBoxPozycje.Controls.Add(Me.BtDelete)
        Me.GBoxPozycje.Controls.Add(Me.BtNew)
        Me.GBoxPozycje.Controls.Add(Me.ListVPozycje)
        Me.GBoxPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxPozycje.Location = New System.Drawing.Point(0, 0)
        Me.GBoxPozycje.Name = "GBoxPozycje"
        Me.GBoxPozycje.Size = New System.Drawing.Size(774, 249)
        Me.GBoxPozycje.TabIndex = 105
        Me.GBoxPozycje.TabStop = False
        Me.GBoxPozycje.Text = "Pozycje"
        '
        'BtWzorzec
        '
        Me.BtWzorzec.Location = New System.Drawing.Point(125, 217)
        Me.BtWzorzec.Name = "BtWzorzec"
        Me.BtWzorzec.Size = New System.Drawing.Size(110, 28)
        Me.BtWzorzec.TabIndex = 508
        Me.BtWzorzec.Text = "Użyj wzorca"
        '
        'LblTypZapisu
        '
        Me.LblTypZapisu.Location = New System.Drawing.Point(480, 28)
        Me.LblTypZapisu.Name = "LblTypZapisu"
        Me.LblTypZapisu.Size = New System.Drawing.Size(72, 14)
        Me.LblTypZapisu.TabIndex = 507
        Me.LblTypZapisu.Text = "Typ zapisu"
        '
        'CtlZapis
        '
        Me.CtlZapis.BackColor = System.Drawing.SystemColors.Window
        Me.CtlZapis.Item = Nothing
        Me.CtlZapis.Location = New System.Drawing.Point(91, 69)
        Me.CtlZapis.Name = "CtlZapis"
        Me.CtlZapis.Size = New System.Drawing.Size(579, 22)
        Me.CtlZapis.TabIndex = 8
        Me.CtlZapis.WidthTxtKonto = 180
        Me.CtlZapis.WidthTxtKwota = 100
        Me.CtlZapis.WidthTxtOpis = 160
        Me.CtlZapis.WidthTxtTypZapisu = 120
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(29, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 14)
        Me.Label4.TabIndex = 506
        Me.Label4.Text = "Lp"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(595, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 14)
        Me.Label3.TabIndex = 505
        Me.Label3.Text = "Opis"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(326, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 14)
        Me.Label2.TabIndex = 504
        Me.Label2.Text = "Kwota"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(96, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 14)
        Me.Label1.TabIndex = 503
        Me.Label1.Text = "Konto"
        '
        'BtDelete
        '
        Me.BtDelete.Location = New System.Drawing.Point(666, 217)
        Me.BtDelete.Name = "BtDelete"
        Me.BtDelete.Size = New System.Drawing.Size(90, 28)
        Me.BtDelete.TabIndex = 10
        Me.BtDelete.Text = "&Usuń"
        '
        'BtNew
        '
        Me.BtNew.Location = New System.Drawing.Point(19, 217)
        Me.BtNew.Name = "BtNew"
        Me.BtNew.Size = New System.Drawing.Size(90, 28)
        Me.BtNew.TabIndex = 9
        Me.BtNew.Text = "&Dodaj"
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVPozycjeLp, Me.CHListVPozycjeKonto, Me.CHListVPozycjeKwota, Me.CHListVPozycjeTypZapisu, Me.CHListVPozycjeOpis})
        Me.ListVPozycje.ContextMenu = Me.CtxMnuRozach
        Me.ListVPozycje.FullRowSelect = True
        Me.ListVPozycje.HideSelection = False
        Me.ListVPozycje.Location = New System.Drawing.Point(19, 46)
        Me.ListVPozycje.MultiSelect = False
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(737, 166)
        Me.ListVPozycje.SmallImageList = Me.ImgListListV
        Me.ListVPozycje.TabIndex = 7
        Me.ListVPozycje.UseCompatibleStateImageBehavior = False
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'CHListVPozycjeLp
        '
        Me.CHListVPozycjeLp.Text = "Lp"
        '
        'CHListVPozycjeKonto
        '
        Me.CHListVPozycjeKonto.Text = "Nr konta"
        Me.CHListVPozycjeKonto.Width = 198
        '
        'CHListVPozycjeKwota
        '
        Me.CHListVPozycjeKwota.Text = "Kwota"
        Me.CHListVPozycjeKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeKwota.Width = 100
        '
        'CHListVPozycjeTypZapisu
        '
        Me.CHListVPozycjeTypZapisu.Text = "Typ operacji"
        Me.CHListVPozycjeTypZapisu.Width = 120
        '
        'CHListVPozycjeOpis
        '
        Me.CHListVPozycjeOpis.Text = "Opis"
        Me.CHListVPozycjeOpis.Width = 160
        '
        'CtxMnuRozach
        '
        Me.CtxMnuRozach.ImageList = Me.IListCtxMnuRozrach
        Me.CtxMnuRozach.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuRozachRozliczenia})
        '
        'IListCtxMnuRozrach
        '
        Me.IListCtxMnuRozrach.ImageStream = CType(resources.GetObject("IListCtxMnuRozrach.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IListCtxMnuRozrach.TransparentColor = System.Drawing.Color.Transparent
        Me.IListCtxMnuRozrach.Images.SetKeyName(0, "")
        '
        'CtxMnuRozachRozliczenia
        '
        Me.CtxMnuRozachRozliczenia.ImageIndex = 0
        Me.CtxMnuRozachRozliczenia.Index = 0
        Me.CtxMnuRozachRozliczenia.OwnerDraw = True
        Me.CtxMnuRozachRozliczenia.Tag = "ROZLICZENIA"
        Me.CtxMnuRozachRozliczenia.Text = "Rozliczenia"
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(774, 134)
        Me.PnlTop.TabIndex = 106
        '
        'PnlPozycje
        '
        Me.PnlPozycje.Controls.Add(Me.GBoxPozycje)
        Me.PnlPozycje.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlPozycje.Location = New System.Drawing.Point(0, 134)
        Me.PnlPozycje.Name = "PnlPozycje"
        Me.PnlPozycje.Size = New System.Drawing.Size(774, 249)
        Me.PnlPozycje.TabIndex = 108
        '
        'PnlVat
        '
        Me.PnlVat.Controls.Add(Me.GBoxVat)
        Me.PnlVat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlVat.Location = New System.Drawing.Point(0, 383)
        Me.PnlVat.Name = "PnlVat"
        Me.PnlVat.Size = New System.Drawing.Size(774, 66)
        Me.PnlVat.TabIndex = 109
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
        Me.GBoxVat.Size = New System.Drawing.Size(774, 66)
        Me.GBoxVat.TabIndex = 103
        Me.GBoxVat.TabStop = False
        Me.GBoxVat.Text = "Vat"
        '
        'BtVatAddDelete
        '
        Me.BtVatAddDelete.Location = New System.Drawing.Point(14, 18)
        Me.BtVatAddDelete.Name = "BtVatAddDelete"
        Me.BtVatAddDelete.Size = New System.Drawing.Size(90, 28)
        Me.BtVatAddDelete.TabIndex = 11
        Me.BtVatAddDelete.Text = "&Dodaj"
        '
        'TxtVatBrutto
        '
        Me.TxtVatBrutto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtVatBrutto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtVatBrutto.Location = New System.Drawing.Point(638, 21)
        Me.TxtVatBrutto.Name = "TxtVatBrutto"
        Me.TxtVatBrutto.Size = New System.Drawing.Size(96, 23)
        Me.TxtVatBrutto.TabIndex = 16
        Me.TxtVatBrutto.Text = "0,00"
        Me.TxtVatBrutto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblBrutto
        '
        Me.LblBrutto.Location = New System.Drawing.Point(571, 25)
        Me.LblBrutto.Name = "LblBrutto"
        Me.LblBrutto.Size = New System.Drawing.Size(63, 14)
        Me.LblBrutto.TabIndex = 15
        Me.LblBrutto.Text = "Brutto:"
        Me.LblBrutto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVatVat
        '
        Me.TxtVatVat.BackColor = System.Drawing.SystemColors.Window
        Me.TxtVatVat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtVatVat.Location = New System.Drawing.Point(466, 21)
        Me.TxtVatVat.Name = "TxtVatVat"
        Me.TxtVatVat.Size = New System.Drawing.Size(96, 23)
        Me.TxtVatVat.TabIndex = 14
        Me.TxtVatVat.Text = "0,00"
        Me.TxtVatVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVat
        '
        Me.LblVat.Location = New System.Drawing.Point(398, 25)
        Me.LblVat.Name = "LblVat"
        Me.LblVat.Size = New System.Drawing.Size(63, 14)
        Me.LblVat.TabIndex = 13
        Me.LblVat.Text = "Vat:"
        Me.LblVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVatNetto
        '
        Me.TxtVatNetto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtVatNetto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtVatNetto.Location = New System.Drawing.Point(293, 21)
        Me.TxtVatNetto.Name = "TxtVatNetto"
        Me.TxtVatNetto.Size = New System.Drawing.Size(96, 23)
        Me.TxtVatNetto.TabIndex = 12
        Me.TxtVatNetto.Text = "0,00"
        Me.TxtVatNetto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNetto
        '
        Me.LblNetto.Location = New System.Drawing.Point(226, 25)
        Me.LblNetto.Name = "LblNetto"
        Me.LblNetto.Size = New System.Drawing.Size(62, 14)
        Me.LblNetto.TabIndex = 11
        Me.LblNetto.Text = "Netto:"
        Me.LblNetto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtVatOpen
        '
        Me.BtVatOpen.Location = New System.Drawing.Point(115, 18)
        Me.BtVatOpen.Name = "BtVatOpen"
        Me.BtVatOpen.Size = New System.Drawing.Size(90, 28)
        Me.BtVatOpen.TabIndex = 12
        Me.BtVatOpen.Text = "&Edycja"
        '
        'frmDokumentPozaksiegowy
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(774, 486)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDokumentPozaksiegowy"
        Me.Text = "Dokument pozaksięgowy"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.GBoxPozycje.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.PnlPozycje.ResumeLayout(False)
        Me.PnlVat.ResumeLayout(False)
        Me.GBoxVat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LblTresc As System.Windows.Forms.Label
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As PVDtPicker
    Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
    Friend WithEvents TxtNrDokumentu As System.Windows.Forms.TextBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents LblDataZdarzenia As System.Windows.Forms.Label
    Friend WithEvents DtDataZdarzenia As PVDtPicker
    Friend WithEvents ImgListListV As System.Windows.Forms.ImageList
    Friend WithEvents GBoxPozycje As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents PnlPozycje As System.Windows.Forms.Panel
    Friend WithEvents DtTerminPlatnosci As PVDtPicker
    Friend WithEvents LblTerminPlatnosci As System.Windows.Forms.Label
    Friend WithEvents BtDelete As System.Windows.Forms.Button
    Friend WithEvents BtNew As System.Windows.Forms.Button
    Friend WithEvents ListVPozycje As System.Windows.Forms.ListView
    Friend WithEvents CHListVPozycjeLp As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeOpis As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeKwota As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeKonto As System.Windows.Forms.ColumnHeader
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CtxMnuRozach As PVContextMenu
    Friend WithEvents IListCtxMnuRozrach As ImageList
    Friend CtxMnuRozachRozliczenia As PVContextMenu.CMenuItem
    Friend WithEvents CtlZapis As PVZapisPozaksiegowy
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents CHListVPozycjeTypZapisu As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblTypZapisu As System.Windows.Forms.Label
    Friend WithEvents LblTypDokumentu As System.Windows.Forms.Label
    Friend WithEvents CboTypDokumentu As System.Windows.Forms.ComboBox
    Friend WithEvents BtWzorzec As System.Windows.Forms.Button
End Class
