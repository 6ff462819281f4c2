<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentCzynszowyKorekta
    Inherits torlerel.frmBaseDbItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentCzynszowyKorekta))
        Me.PnlLokPlWl = New System.Windows.Forms.Panel()
        Me.GBoxLokal = New System.Windows.Forms.GroupBox()
        Me.LblSrcDok = New System.Windows.Forms.Label()
        Me.TxtSrcDok = New System.Windows.Forms.Label()
        Me.TxtLokalPlatnikWlasciciel = New System.Windows.Forms.Label()
        Me.LblLokalPlatnikWlasciciel = New System.Windows.Forms.Label()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlNagl = New System.Windows.Forms.Panel()
        Me.GBoxNaglowek = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtDataZdarzenia = New torlerel.PVDtPicker()
        Me.LblDataDo = New System.Windows.Forms.Label()
        Me.DtDataDo = New torlerel.PVDtPicker()
        Me.LblDataOd = New System.Windows.Forms.Label()
        Me.DtDataOd = New torlerel.PVDtPicker()
        Me.TxtKwota = New System.Windows.Forms.TextBox()
        Me.LblKwota = New System.Windows.Forms.Label()
        Me.GBoxSep01 = New System.Windows.Forms.GroupBox()
        Me.LblSposobZaplaty = New System.Windows.Forms.Label()
        Me.CboSposobZaplaty = New System.Windows.Forms.ComboBox()
        Me.LblTresc = New System.Windows.Forms.Label()
        Me.TxtTresc = New System.Windows.Forms.TextBox()
        Me.LblTerminPlatnosci = New System.Windows.Forms.Label()
        Me.DtTerminPlatnosci = New torlerel.PVDtPicker()
        Me.LblDataDokumentu = New System.Windows.Forms.Label()
        Me.DtDataDokumentu = New torlerel.PVDtPicker()
        Me.LblNrDokumentu = New System.Windows.Forms.Label()
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox()
        Me.LblOkres = New System.Windows.Forms.Label()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.PnlBylo = New System.Windows.Forms.Panel()
        Me.GBoxBylo = New System.Windows.Forms.GroupBox()
        Me.ListVPozycjeBylo = New System.Windows.Forms.ListView()
        Me.CHListVPozycjeLp = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeSkladnik = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeIlosc = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeJm = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeCena = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeStawkaVat = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeWrNetto = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeWrVat = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeWrBrutto = New System.Windows.Forms.ColumnHeader()
        Me.PnlWinnoByc = New System.Windows.Forms.Panel()
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TBarSkladniki = New System.Windows.Forms.ToolBar()
        Me.TBarSkladnikiNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarSkladnikiOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarSkladnikiSep01 = New System.Windows.Forms.ToolBarButton()
        Me.TBarSkladnikiDelete = New System.Windows.Forms.ToolBarButton()
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.ListVPozycjeMaByc = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.CtxMnuSkladniki = New torlerel.PVContextMenu()
        Me.CtxMnuSkladnikiNew = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuSkladnikiOpen = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuSkladnikiSep01 = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuSkladnikiDelete = New torlerel.PVContextMenu.CMenuItem()
        Me.ImgListListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout
        Me.PnlLokPlWl.SuspendLayout
        Me.GBoxLokal.SuspendLayout
        Me.PnlNagl.SuspendLayout
        Me.GBoxNaglowek.SuspendLayout
        Me.PnlBylo.SuspendLayout
        Me.GBoxBylo.SuspendLayout
        Me.PnlWinnoByc.SuspendLayout
        Me.GBoxPozycje.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.SuspendLayout
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlWinnoByc)
        Me.PanelFill.Controls.Add(Me.PnlBylo)
        Me.PanelFill.Controls.Add(Me.PnlNagl)
        Me.PanelFill.Controls.Add(Me.PnlLokPlWl)
        Me.PanelFill.Size = New System.Drawing.Size(782, 668)
        '
        'PnlLokPlWl
        '
        Me.PnlLokPlWl.Controls.Add(Me.GBoxLokal)
        Me.PnlLokPlWl.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlLokPlWl.Location = New System.Drawing.Point(0, 0)
        Me.PnlLokPlWl.Name = "PnlLokPlWl"
        Me.PnlLokPlWl.Size = New System.Drawing.Size(782, 89)
        Me.PnlLokPlWl.TabIndex = 0
        '
        'GBoxLokal
        '
        Me.GBoxLokal.Controls.Add(Me.LblSrcDok)
        Me.GBoxLokal.Controls.Add(Me.TxtSrcDok)
        Me.GBoxLokal.Controls.Add(Me.TxtLokalPlatnikWlasciciel)
        Me.GBoxLokal.Controls.Add(Me.LblLokalPlatnikWlasciciel)
        Me.GBoxLokal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxLokal.Location = New System.Drawing.Point(0, 0)
        Me.GBoxLokal.Name = "GBoxLokal"
        Me.GBoxLokal.Size = New System.Drawing.Size(782, 89)
        Me.GBoxLokal.TabIndex = 102
        Me.GBoxLokal.TabStop = false
        '
        'LblSrcDok
        '
        Me.LblSrcDok.AutoSize = true
        Me.LblSrcDok.Location = New System.Drawing.Point(533, 18)
        Me.LblSrcDok.Name = "LblSrcDok"
        Me.LblSrcDok.Size = New System.Drawing.Size(151, 17)
        Me.LblSrcDok.TabIndex = 32
        Me.LblSrcDok.Text = "Dokument korygowany"
        '
        'TxtSrcDok
        '
        Me.TxtSrcDok.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSrcDok.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtSrcDok.Location = New System.Drawing.Point(532, 37)
        Me.TxtSrcDok.Name = "TxtSrcDok"
        Me.TxtSrcDok.Size = New System.Drawing.Size(236, 23)
        Me.TxtSrcDok.TabIndex = 31
        Me.TxtSrcDok.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtLokalPlatnikWlasciciel
        '
        Me.TxtLokalPlatnikWlasciciel.BackColor = System.Drawing.SystemColors.Window
        Me.TxtLokalPlatnikWlasciciel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtLokalPlatnikWlasciciel.Location = New System.Drawing.Point(14, 37)
        Me.TxtLokalPlatnikWlasciciel.Name = "TxtLokalPlatnikWlasciciel"
        Me.TxtLokalPlatnikWlasciciel.Size = New System.Drawing.Size(481, 23)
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
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'PnlNagl
        '
        Me.PnlNagl.Controls.Add(Me.GBoxNaglowek)
        Me.PnlNagl.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlNagl.Location = New System.Drawing.Point(0, 89)
        Me.PnlNagl.Name = "PnlNagl"
        Me.PnlNagl.Size = New System.Drawing.Size(782, 180)
        Me.PnlNagl.TabIndex = 1
        '
        'GBoxNaglowek
        '
        Me.GBoxNaglowek.Controls.Add(Me.Label1)
        Me.GBoxNaglowek.Controls.Add(Me.DtDataZdarzenia)
        Me.GBoxNaglowek.Controls.Add(Me.LblDataDo)
        Me.GBoxNaglowek.Controls.Add(Me.DtDataDo)
        Me.GBoxNaglowek.Controls.Add(Me.LblDataOd)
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
        Me.GBoxNaglowek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxNaglowek.Location = New System.Drawing.Point(0, 0)
        Me.GBoxNaglowek.Name = "GBoxNaglowek"
        Me.GBoxNaglowek.Size = New System.Drawing.Size(782, 180)
        Me.GBoxNaglowek.TabIndex = 103
        Me.GBoxNaglowek.TabStop = false
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(245, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 14)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Data sprz."
        '
        'DtDataZdarzenia
        '
        Me.DtDataZdarzenia.CustomFormat = "yyyy-MM-dd"
        Me.DtDataZdarzenia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataZdarzenia.Location = New System.Drawing.Point(245, 37)
        Me.DtDataZdarzenia.Name = "DtDataZdarzenia"
        Me.DtDataZdarzenia.Size = New System.Drawing.Size(100, 22)
        Me.DtDataZdarzenia.TabIndex = 3
        Me.DtDataZdarzenia.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(130, 74)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(105, 14)
        Me.LblDataDo.TabIndex = 41
        Me.LblDataDo.Text = "Do"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(130, 92)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(100, 22)
        Me.DtDataDo.TabIndex = 5
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataOd
        '
        Me.LblDataOd.Location = New System.Drawing.Point(14, 74)
        Me.LblDataOd.Name = "LblDataOd"
        Me.LblDataOd.Size = New System.Drawing.Size(116, 14)
        Me.LblDataOd.TabIndex = 39
        Me.LblDataOd.Text = "Dot. okresu od"
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(14, 92)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(101, 22)
        Me.DtDataOd.TabIndex = 4
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(648, 92)
        Me.TxtKwota.MaxLength = 12
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(120, 22)
        Me.TxtKwota.TabIndex = 37
        Me.TxtKwota.Text = "0,00"
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblKwota
        '
        Me.LblKwota.Location = New System.Drawing.Point(686, 74)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(82, 14)
        Me.LblKwota.TabIndex = 36
        Me.LblKwota.Text = "Kwota"
        Me.LblKwota.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GBoxSep01
        '
        Me.GBoxSep01.Location = New System.Drawing.Point(511, 9)
        Me.GBoxSep01.Name = "GBoxSep01"
        Me.GBoxSep01.Size = New System.Drawing.Size(5, 120)
        Me.GBoxSep01.TabIndex = 31
        Me.GBoxSep01.TabStop = false
        '
        'LblSposobZaplaty
        '
        Me.LblSposobZaplaty.Location = New System.Drawing.Point(532, 18)
        Me.LblSposobZaplaty.Name = "LblSposobZaplaty"
        Me.LblSposobZaplaty.Size = New System.Drawing.Size(154, 14)
        Me.LblSposobZaplaty.TabIndex = 30
        Me.LblSposobZaplaty.Text = "Sposób zapłaty"
        '
        'CboSposobZaplaty
        '
        Me.CboSposobZaplaty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSposobZaplaty.Location = New System.Drawing.Point(532, 37)
        Me.CboSposobZaplaty.Name = "CboSposobZaplaty"
        Me.CboSposobZaplaty.Size = New System.Drawing.Size(236, 24)
        Me.CboSposobZaplaty.TabIndex = 7
        '
        'LblTresc
        '
        Me.LblTresc.Location = New System.Drawing.Point(14, 129)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(101, 14)
        Me.LblTresc.TabIndex = 29
        Me.LblTresc.Text = "Treść"
        '
        'TxtTresc
        '
        Me.TxtTresc.Location = New System.Drawing.Point(14, 147)
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(754, 22)
        Me.TxtTresc.TabIndex = 9
        '
        'LblTerminPlatnosci
        '
        Me.LblTerminPlatnosci.Location = New System.Drawing.Point(532, 74)
        Me.LblTerminPlatnosci.Name = "LblTerminPlatnosci"
        Me.LblTerminPlatnosci.Size = New System.Drawing.Size(101, 14)
        Me.LblTerminPlatnosci.TabIndex = 28
        Me.LblTerminPlatnosci.Text = "Termin płatn."
        '
        'DtTerminPlatnosci
        '
        Me.DtTerminPlatnosci.CustomFormat = "yyyy-MM-dd"
        Me.DtTerminPlatnosci.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTerminPlatnosci.Location = New System.Drawing.Point(532, 92)
        Me.DtTerminPlatnosci.Name = "DtTerminPlatnosci"
        Me.DtTerminPlatnosci.Size = New System.Drawing.Size(101, 22)
        Me.DtTerminPlatnosci.TabIndex = 8
        Me.DtTerminPlatnosci.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.Location = New System.Drawing.Point(130, 18)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(124, 14)
        Me.LblDataDokumentu.TabIndex = 27
        Me.LblDataDokumentu.Text = "Data dok."
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(130, 37)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(100, 22)
        Me.DtDataDokumentu.TabIndex = 2
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.Location = New System.Drawing.Point(245, 73)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(129, 14)
        Me.LblNrDokumentu.TabIndex = 24
        Me.LblNrDokumentu.Text = "Nr dokumentu"
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(245, 92)
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(250, 22)
        Me.TxtNrDokumentu.TabIndex = 6
        Me.TxtNrDokumentu.Tag = "DEFAULT"
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(14, 18)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(106, 14)
        Me.LblOkres.TabIndex = 20
        Me.LblOkres.Text = "Okres ksiegowy"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(14, 37)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(101, 24)
        Me.CboOkres.TabIndex = 1
        '
        'PnlBylo
        '
        Me.PnlBylo.Controls.Add(Me.GBoxBylo)
        Me.PnlBylo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlBylo.Location = New System.Drawing.Point(0, 269)
        Me.PnlBylo.Name = "PnlBylo"
        Me.PnlBylo.Size = New System.Drawing.Size(782, 183)
        Me.PnlBylo.TabIndex = 2
        '
        'GBoxBylo
        '
        Me.GBoxBylo.Controls.Add(Me.ListVPozycjeBylo)
        Me.GBoxBylo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxBylo.Location = New System.Drawing.Point(0, 0)
        Me.GBoxBylo.Name = "GBoxBylo"
        Me.GBoxBylo.Size = New System.Drawing.Size(782, 183)
        Me.GBoxBylo.TabIndex = 0
        Me.GBoxBylo.TabStop = false
        Me.GBoxBylo.Text = "Było"
        '
        'ListVPozycjeBylo
        '
        Me.ListVPozycjeBylo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVPozycjeLp, Me.CHListVPozycjeSkladnik, Me.CHListVPozycjeIlosc, Me.CHListVPozycjeJm, Me.CHListVPozycjeCena, Me.CHListVPozycjeStawkaVat, Me.CHListVPozycjeWrNetto, Me.CHListVPozycjeWrVat, Me.CHListVPozycjeWrBrutto})
        Me.ListVPozycjeBylo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVPozycjeBylo.FullRowSelect = true
        Me.ListVPozycjeBylo.HideSelection = false
        Me.ListVPozycjeBylo.Location = New System.Drawing.Point(3, 18)
        Me.ListVPozycjeBylo.MultiSelect = false
        Me.ListVPozycjeBylo.Name = "ListVPozycjeBylo"
        Me.ListVPozycjeBylo.Size = New System.Drawing.Size(776, 162)
        Me.ListVPozycjeBylo.TabIndex = 10
        Me.ListVPozycjeBylo.UseCompatibleStateImageBehavior = false
        Me.ListVPozycjeBylo.View = System.Windows.Forms.View.Details
        '
        'CHListVPozycjeLp
        '
        Me.CHListVPozycjeLp.Text = "Lp"
        Me.CHListVPozycjeLp.Width = 40
        '
        'CHListVPozycjeSkladnik
        '
        Me.CHListVPozycjeSkladnik.Text = "Nazwa składnika"
        Me.CHListVPozycjeSkladnik.Width = 145
        '
        'CHListVPozycjeIlosc
        '
        Me.CHListVPozycjeIlosc.Text = "Ilość"
        Me.CHListVPozycjeIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CHListVPozycjeJm
        '
        Me.CHListVPozycjeJm.Text = "J.m."
        Me.CHListVPozycjeJm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHListVPozycjeJm.Width = 50
        '
        'CHListVPozycjeCena
        '
        Me.CHListVPozycjeCena.Text = "Cena"
        Me.CHListVPozycjeCena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeCena.Width = 80
        '
        'CHListVPozycjeStawkaVat
        '
        Me.CHListVPozycjeStawkaVat.Text = "Vat"
        Me.CHListVPozycjeStawkaVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHListVPozycjeStawkaVat.Width = 50
        '
        'CHListVPozycjeWrNetto
        '
        Me.CHListVPozycjeWrNetto.Text = "Wart. netto"
        Me.CHListVPozycjeWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeWrNetto.Width = 80
        '
        'CHListVPozycjeWrVat
        '
        Me.CHListVPozycjeWrVat.Text = "Wart. vat"
        Me.CHListVPozycjeWrVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeWrVat.Width = 70
        '
        'CHListVPozycjeWrBrutto
        '
        Me.CHListVPozycjeWrBrutto.Text = "Wart. brutto"
        Me.CHListVPozycjeWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeWrBrutto.Width = 80
        '
        'PnlWinnoByc
        '
        Me.PnlWinnoByc.Controls.Add(Me.GBoxPozycje)
        Me.PnlWinnoByc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlWinnoByc.Location = New System.Drawing.Point(0, 452)
        Me.PnlWinnoByc.Name = "PnlWinnoByc"
        Me.PnlWinnoByc.Size = New System.Drawing.Size(782, 216)
        Me.PnlWinnoByc.TabIndex = 3
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.Add(Me.Panel1)
        Me.GBoxPozycje.Controls.Add(Me.ListVPozycjeMaByc)
        Me.GBoxPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxPozycje.Location = New System.Drawing.Point(0, 0)
        Me.GBoxPozycje.Name = "GBoxPozycje"
        Me.GBoxPozycje.Size = New System.Drawing.Size(782, 216)
        Me.GBoxPozycje.TabIndex = 104
        Me.GBoxPozycje.TabStop = false
        Me.GBoxPozycje.Text = "Winno być"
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
        Me.TBarSkladniki.Divider = false
        Me.TBarSkladniki.DropDownArrows = true
        Me.TBarSkladniki.ImageList = Me.ImgListTb
        Me.TBarSkladniki.Location = New System.Drawing.Point(0, 0)
        Me.TBarSkladniki.Name = "TBarSkladniki"
        Me.TBarSkladniki.ShowToolTips = true
        Me.TBarSkladniki.Size = New System.Drawing.Size(240, 26)
        Me.TBarSkladniki.TabIndex = 9
        '
        'TBarSkladnikiNew
        '
        Me.TBarSkladnikiNew.ImageIndex = 0
        Me.TBarSkladnikiNew.Name = "TBarSkladnikiNew"
        Me.TBarSkladnikiNew.Tag = "NEWSKLADNIK"
        Me.TBarSkladnikiNew.ToolTipText = "Dodaj składnik"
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
        'ImgListTb
        '
        Me.ImgListTb.ImageStream = CType(resources.GetObject("ImgListTb.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImgListTb.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTb.Images.SetKeyName(0, "")
        Me.ImgListTb.Images.SetKeyName(1, "")
        Me.ImgListTb.Images.SetKeyName(2, "")
        Me.ImgListTb.Images.SetKeyName(3, "")
        Me.ImgListTb.Images.SetKeyName(4, "")
        '
        'ListVPozycjeMaByc
        '
        Me.ListVPozycjeMaByc.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.ListVPozycjeMaByc.ContextMenu = Me.CtxMnuSkladniki
        Me.ListVPozycjeMaByc.FullRowSelect = true
        Me.ListVPozycjeMaByc.HideSelection = false
        Me.ListVPozycjeMaByc.Location = New System.Drawing.Point(3, 51)
        Me.ListVPozycjeMaByc.MultiSelect = false
        Me.ListVPozycjeMaByc.Name = "ListVPozycjeMaByc"
        Me.ListVPozycjeMaByc.Size = New System.Drawing.Size(776, 159)
        Me.ListVPozycjeMaByc.SmallImageList = Me.ImgListListV
        Me.ListVPozycjeMaByc.TabIndex = 11
        Me.ListVPozycjeMaByc.UseCompatibleStateImageBehavior = false
        Me.ListVPozycjeMaByc.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Lp"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nazwa składnika"
        Me.ColumnHeader2.Width = 145
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Ilość"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "J.m."
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 50
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Cena"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Vat"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader6.Width = 50
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Wart. netto"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 80
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Wart. vat"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 70
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Wart. brutto"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader9.Width = 80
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
        Me.CtxMnuSkladnikiNew.OwnerDraw = true
        Me.CtxMnuSkladnikiNew.Tag = "NEWSKLADNIK"
        Me.CtxMnuSkladnikiNew.Text = "Dodaj"
        '
        'CtxMnuSkladnikiOpen
        '
        Me.CtxMnuSkladnikiOpen.ImageIndex = 2
        Me.CtxMnuSkladnikiOpen.Index = 1
        Me.CtxMnuSkladnikiOpen.OwnerDraw = true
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
        Me.CtxMnuSkladnikiDelete.OwnerDraw = true
        Me.CtxMnuSkladnikiDelete.Tag = "DELETESKLADNIK"
        Me.CtxMnuSkladnikiDelete.Text = "Usuń"
        '
        'ImgListListV
        '
        Me.ImgListListV.ImageStream = CType(resources.GetObject("ImgListListV.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImgListListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListListV.Images.SetKeyName(0, "")
        '
        'frmDokumentCzynszowyKorekta
        '
        Me.ClientSize = New System.Drawing.Size(782, 705)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmDokumentCzynszowyKorekta"
        Me.Text = "Korekta dokumentu czynszowego"
        Me.PanelFill.ResumeLayout(false)
        Me.PnlLokPlWl.ResumeLayout(false)
        Me.GBoxLokal.ResumeLayout(false)
        Me.GBoxLokal.PerformLayout
        Me.PnlNagl.ResumeLayout(false)
        Me.GBoxNaglowek.ResumeLayout(false)
        Me.GBoxNaglowek.PerformLayout
        Me.PnlBylo.ResumeLayout(false)
        Me.GBoxBylo.ResumeLayout(false)
        Me.PnlWinnoByc.ResumeLayout(false)
        Me.GBoxPozycje.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents PnlLokPlWl As Panel
    Friend WithEvents PnlNagl As Panel
    Friend WithEvents ImgListBt As ImageList
    Friend WithEvents GBoxLokal As GroupBox
    Friend WithEvents TxtLokalPlatnikWlasciciel As Label
    Friend WithEvents LblLokalPlatnikWlasciciel As Label
    Friend WithEvents GBoxNaglowek As GroupBox
    Friend WithEvents LblDataDo As Label
    Friend WithEvents DtDataDo As PVDtPicker
    Friend WithEvents LblDataOd As Label
    Friend WithEvents DtDataOd As PVDtPicker
    Friend WithEvents TxtKwota As TextBox
    Friend WithEvents LblKwota As Label
    Friend WithEvents GBoxSep01 As GroupBox
    Friend WithEvents LblSposobZaplaty As Label
    Friend WithEvents CboSposobZaplaty As ComboBox
    Friend WithEvents LblTresc As Label
    Friend WithEvents TxtTresc As TextBox
    Friend WithEvents LblTerminPlatnosci As Label
    Friend WithEvents DtTerminPlatnosci As PVDtPicker
    Friend WithEvents LblDataDokumentu As Label
    Friend WithEvents DtDataDokumentu As PVDtPicker
    Friend WithEvents LblNrDokumentu As Label
    Friend WithEvents TxtNrDokumentu As TextBox
    Friend WithEvents LblOkres As Label
    Friend WithEvents CboOkres As ComboBox
    Friend WithEvents PnlWinnoByc As Panel
    Friend WithEvents PnlBylo As Panel
    Friend WithEvents GBoxBylo As GroupBox
    Friend WithEvents ListVPozycjeBylo As ListView
    Friend WithEvents CHListVPozycjeLp As ColumnHeader
    Friend WithEvents CHListVPozycjeSkladnik As ColumnHeader
    Friend WithEvents CHListVPozycjeIlosc As ColumnHeader
    Friend WithEvents CHListVPozycjeJm As ColumnHeader
    Friend WithEvents CHListVPozycjeCena As ColumnHeader
    Friend WithEvents CHListVPozycjeStawkaVat As ColumnHeader
    Friend WithEvents CHListVPozycjeWrNetto As ColumnHeader
    Friend WithEvents CHListVPozycjeWrVat As ColumnHeader
    Friend WithEvents CHListVPozycjeWrBrutto As ColumnHeader
    Friend WithEvents ImgListTb As ImageList
    Friend WithEvents CtxMnuSkladniki As PVContextMenu
    Friend CtxMnuSkladnikiNew As PVContextMenu.CMenuItem
    Friend CtxMnuSkladnikiOpen As PVContextMenu.CMenuItem
    Friend CtxMnuSkladnikiSep01 As PVContextMenu.CMenuItem
    Friend CtxMnuSkladnikiDelete As PVContextMenu.CMenuItem
    Friend WithEvents ImgListListV As ImageList
    Friend WithEvents GBoxPozycje As GroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TBarSkladniki As ToolBar
    Friend WithEvents TBarSkladnikiNew As ToolBarButton
    Friend WithEvents TBarSkladnikiOpen As ToolBarButton
    Friend WithEvents TBarSkladnikiSep01 As ToolBarButton
    Friend WithEvents TBarSkladnikiDelete As ToolBarButton
    Friend WithEvents ListVPozycjeMaByc As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents ColumnHeader7 As ColumnHeader
    Friend WithEvents ColumnHeader8 As ColumnHeader
    Friend WithEvents ColumnHeader9 As ColumnHeader
    Friend WithEvents LblSrcDok As Label
    Friend WithEvents TxtSrcDok As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents DtDataZdarzenia As PVDtPicker
End Class
