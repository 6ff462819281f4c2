<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentVat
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentVat))
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.LblZnacznikKsefOpis = New System.Windows.Forms.Label()
        Me.TxtKsefNumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboZnacznikKsef = New System.Windows.Forms.ComboBox()
        Me.LblJpk_V7_Dokument = New System.Windows.Forms.Label()
        Me.CboJPK_V7_Dokument = New System.Windows.Forms.ComboBox()
        Me.BtKontrahenci = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.LblKontrahent = New System.Windows.Forms.Label()
        Me.TxtKontrahent = New System.Windows.Forms.TextBox()
        Me.LblRejestr = New System.Windows.Forms.Label()
        Me.CboRejestr = New System.Windows.Forms.ComboBox()
        Me.LblDataZdarzenia = New System.Windows.Forms.Label()
        Me.DtDataZdarzenia = New torlerel.PVDtPicker()
        Me.LblDataDokumentu = New System.Windows.Forms.Label()
        Me.DtDataDokumentu = New torlerel.PVDtPicker()
        Me.LblNrDokumentu = New System.Windows.Forms.Label()
        Me.TxtNrDokumentu = New System.Windows.Forms.TextBox()
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox()
        Me.BtPrzelicz = New System.Windows.Forms.Button()
        Me.TxtSumaWrVatDoOdliczenia = New System.Windows.Forms.Label()
        Me.TxtSumaWrNettoDoOdliczenia = New System.Windows.Forms.Label()
        Me.LblPodsumowanie = New System.Windows.Forms.Label()
        Me.PnlTBarPozycje = New System.Windows.Forms.Panel()
        Me.TBarPozycje = New System.Windows.Forms.ToolBar()
        Me.TBarBtNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtSep01 = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtDelete = New System.Windows.Forms.ToolBarButton()
        Me.ListVRazem = New System.Windows.Forms.ListView()
        Me.CHRazemStawka = New System.Windows.Forms.ColumnHeader()
        Me.CHRazemWrNetto = New System.Windows.Forms.ColumnHeader()
        Me.CHRazemWrVat = New System.Windows.Forms.ColumnHeader()
        Me.CHRazemWrBrutto = New System.Windows.Forms.ColumnHeader()
        Me.CHRazemNettoDoOdliczenia = New System.Windows.Forms.ColumnHeader()
        Me.CHRazemVatDoOdliczenia = New System.Windows.Forms.ColumnHeader()
        Me.CtxMnuSumy = New torlerel.PVContextMenu()
        Me.ImgListPozycje = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuSumyStawki = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuSumyTypy = New torlerel.PVContextMenu.CMenuItem()
        Me.TxtSumaWrBrutto = New System.Windows.Forms.Label()
        Me.TxtSumaWrVat = New System.Windows.Forms.Label()
        Me.TxtSumaWrNetto = New System.Windows.Forms.Label()
        Me.LblRazem = New System.Windows.Forms.Label()
        Me.ListVPozycje = New System.Windows.Forms.ListView()
        Me.CHRodzaj = New System.Windows.Forms.ColumnHeader()
        Me.CHStawka = New System.Windows.Forms.ColumnHeader()
        Me.CHWrNetto = New System.Windows.Forms.ColumnHeader()
        Me.CHWrVat = New System.Windows.Forms.ColumnHeader()
        Me.CHWrBrutto = New System.Windows.Forms.ColumnHeader()
        Me.CHOkres = New System.Windows.Forms.ColumnHeader()
        Me.CHWrNettoDoOdliczenia = New System.Windows.Forms.ColumnHeader()
        Me.CHWrVatDoOdliczenia = New System.Windows.Forms.ColumnHeader()
        Me.CtxMnuPozycje = New torlerel.PVContextMenu()
        Me.CtxMnuPozycjeNew = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuPozycjeOpen = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuPozycjeSep01 = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuPozycjeDelete = New torlerel.PVContextMenu.CMenuItem()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabDokument = New System.Windows.Forms.TabPage()
        Me.PnlDokumentPozycje = New System.Windows.Forms.Panel()
        Me.PnlDokumentTop = New System.Windows.Forms.Panel()
        Me.TabJpkV7 = New System.Windows.Forms.TabPage()
        Me.PnlJpkV7ListV = New System.Windows.Forms.Panel()
        Me.ListVDodInfJpkV7 = New System.Windows.Forms.ListView()
        Me.CHDodInfJpkV7FieldName = New System.Windows.Forms.ColumnHeader()
        Me.CHDodInfJpkV7Info = New System.Windows.Forms.ColumnHeader()
        Me.PnlJpkV7Top = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.GBoxPozycje.SuspendLayout()
        Me.PnlTBarPozycje.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabDokument.SuspendLayout()
        Me.PnlDokumentPozycje.SuspendLayout()
        Me.PnlDokumentTop.SuspendLayout()
        Me.TabJpkV7.SuspendLayout()
        Me.PnlJpkV7ListV.SuspendLayout()
        Me.PnlJpkV7Top.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(941, 630)
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.TxtKsefNumber)
        Me.GBoxTop.Controls.Add(Me.LblZnacznikKsefOpis)
        Me.GBoxTop.Controls.Add(Me.Label1)
        Me.GBoxTop.Controls.Add(Me.CboZnacznikKsef)
        Me.GBoxTop.Controls.Add(Me.LblJpk_V7_Dokument)
        Me.GBoxTop.Controls.Add(Me.CboJPK_V7_Dokument)
        Me.GBoxTop.Controls.Add(Me.BtKontrahenci)
        Me.GBoxTop.Controls.Add(Me.LblKontrahent)
        Me.GBoxTop.Controls.Add(Me.TxtKontrahent)
        Me.GBoxTop.Controls.Add(Me.LblRejestr)
        Me.GBoxTop.Controls.Add(Me.CboRejestr)
        Me.GBoxTop.Controls.Add(Me.LblDataZdarzenia)
        Me.GBoxTop.Controls.Add(Me.DtDataZdarzenia)
        Me.GBoxTop.Controls.Add(Me.LblDataDokumentu)
        Me.GBoxTop.Controls.Add(Me.DtDataDokumentu)
        Me.GBoxTop.Controls.Add(Me.LblNrDokumentu)
        Me.GBoxTop.Controls.Add(Me.TxtNrDokumentu)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(927, 195)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        '
        'LblZnacznikKsefOpis
        '
        Me.LblZnacznikKsefOpis.Location = New System.Drawing.Point(118, 135)
        Me.LblZnacznikKsefOpis.Name = "LblZnacznikKsefOpis"
        Me.LblZnacznikKsefOpis.Size = New System.Drawing.Size(791, 43)
        Me.LblZnacznikKsefOpis.TabIndex = 36
        Me.LblZnacznikKsefOpis.Text = "Nr Ksef"
        '
        'TxtKsefNumber
        '
        Me.TxtKsefNumber.Location = New System.Drawing.Point(109, 156)
        Me.TxtKsefNumber.MaxLength = 100
        Me.TxtKsefNumber.Name = "TxtKsefNumber"
        Me.TxtKsefNumber.Size = New System.Drawing.Size(305, 22)
        Me.TxtKsefNumber.TabIndex = 28
        Me.TxtKsefNumber.TabStop = False
        Me.TxtKsefNumber.Tag = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 16)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Znacznik Ksef - "
        '
        'CboZnacznikKsef
        '
        Me.CboZnacznikKsef.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZnacznikKsef.Location = New System.Drawing.Point(14, 156)
        Me.CboZnacznikKsef.Name = "CboZnacznikKsef"
        Me.CboZnacznikKsef.Size = New System.Drawing.Size(89, 24)
        Me.CboZnacznikKsef.TabIndex = 27
        '
        'LblJpk_V7_Dokument
        '
        Me.LblJpk_V7_Dokument.AutoSize = True
        Me.LblJpk_V7_Dokument.Location = New System.Drawing.Point(809, 16)
        Me.LblJpk_V7_Dokument.Name = "LblJpk_V7_Dokument"
        Me.LblJpk_V7_Dokument.Size = New System.Drawing.Size(100, 16)
        Me.LblJpk_V7_Dokument.TabIndex = 32
        Me.LblJpk_V7_Dokument.Text = "Typ dokumentu"
        '
        'CboJPK_V7_Dokument
        '
        Me.CboJPK_V7_Dokument.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJPK_V7_Dokument.Items.AddRange(New Object() {"", "RO", "WEW", "FP"})
        Me.CboJPK_V7_Dokument.Location = New System.Drawing.Point(809, 37)
        Me.CboJPK_V7_Dokument.Name = "CboJPK_V7_Dokument"
        Me.CboJPK_V7_Dokument.Size = New System.Drawing.Size(106, 24)
        Me.CboJPK_V7_Dokument.TabIndex = 31
        '
        'BtKontrahenci
        '
        Me.BtKontrahenci.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtKontrahenci.ImageIndex = 1
        Me.BtKontrahenci.ImageList = Me.ImgListBt
        Me.BtKontrahenci.Location = New System.Drawing.Point(887, 89)
        Me.BtKontrahenci.Name = "BtKontrahenci"
        Me.BtKontrahenci.Size = New System.Drawing.Size(28, 28)
        Me.BtKontrahenci.TabIndex = 26
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "")
        Me.ImgListBt.Images.SetKeyName(2, "")
        '
        'LblKontrahent
        '
        Me.LblKontrahent.AutoSize = True
        Me.LblKontrahent.Location = New System.Drawing.Point(14, 71)
        Me.LblKontrahent.Name = "LblKontrahent"
        Me.LblKontrahent.Size = New System.Drawing.Size(70, 16)
        Me.LblKontrahent.TabIndex = 25
        Me.LblKontrahent.Text = "Kontrahent"
        '
        'TxtKontrahent
        '
        Me.TxtKontrahent.Enabled = False
        Me.TxtKontrahent.Location = New System.Drawing.Point(14, 92)
        Me.TxtKontrahent.Name = "TxtKontrahent"
        Me.TxtKontrahent.Size = New System.Drawing.Size(867, 22)
        Me.TxtKontrahent.TabIndex = 24
        Me.TxtKontrahent.Tag = "DEFAULT"
        '
        'LblRejestr
        '
        Me.LblRejestr.AutoSize = True
        Me.LblRejestr.Location = New System.Drawing.Point(14, 16)
        Me.LblRejestr.Name = "LblRejestr"
        Me.LblRejestr.Size = New System.Drawing.Size(50, 16)
        Me.LblRejestr.TabIndex = 23
        Me.LblRejestr.Text = "Rejestr"
        '
        'CboRejestr
        '
        Me.CboRejestr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestr.Location = New System.Drawing.Point(14, 37)
        Me.CboRejestr.Name = "CboRejestr"
        Me.CboRejestr.Size = New System.Drawing.Size(339, 24)
        Me.CboRejestr.TabIndex = 16
        '
        'LblDataZdarzenia
        '
        Me.LblDataZdarzenia.AutoSize = True
        Me.LblDataZdarzenia.Location = New System.Drawing.Point(687, 16)
        Me.LblDataZdarzenia.Name = "LblDataZdarzenia"
        Me.LblDataZdarzenia.Size = New System.Drawing.Size(97, 16)
        Me.LblDataZdarzenia.TabIndex = 22
        Me.LblDataZdarzenia.Text = "Data sprz./wpł."
        '
        'DtDataZdarzenia
        '
        Me.DtDataZdarzenia.CustomFormat = "yyyy-MM-dd"
        Me.DtDataZdarzenia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataZdarzenia.Location = New System.Drawing.Point(687, 37)
        Me.DtDataZdarzenia.Name = "DtDataZdarzenia"
        Me.DtDataZdarzenia.Size = New System.Drawing.Size(102, 22)
        Me.DtDataZdarzenia.TabIndex = 19
        Me.DtDataZdarzenia.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.AutoSize = True
        Me.LblDataDokumentu.Location = New System.Drawing.Point(575, 16)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(105, 16)
        Me.LblDataDokumentu.TabIndex = 21
        Me.LblDataDokumentu.Text = "Data dokumentu"
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(575, 37)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(103, 22)
        Me.DtDataDokumentu.TabIndex = 18
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.AutoSize = True
        Me.LblNrDokumentu.Location = New System.Drawing.Point(359, 16)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(90, 16)
        Me.LblNrDokumentu.TabIndex = 20
        Me.LblNrDokumentu.Text = "Nr dokumentu"
        '
        'TxtNrDokumentu
        '
        Me.TxtNrDokumentu.Location = New System.Drawing.Point(359, 37)
        Me.TxtNrDokumentu.Name = "TxtNrDokumentu"
        Me.TxtNrDokumentu.Size = New System.Drawing.Size(210, 22)
        Me.TxtNrDokumentu.TabIndex = 17
        Me.TxtNrDokumentu.Tag = "DEFAULT"
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.Add(Me.BtPrzelicz)
        Me.GBoxPozycje.Controls.Add(Me.TxtSumaWrVatDoOdliczenia)
        Me.GBoxPozycje.Controls.Add(Me.TxtSumaWrNettoDoOdliczenia)
        Me.GBoxPozycje.Controls.Add(Me.LblPodsumowanie)
        Me.GBoxPozycje.Controls.Add(Me.PnlTBarPozycje)
        Me.GBoxPozycje.Controls.Add(Me.ListVRazem)
        Me.GBoxPozycje.Controls.Add(Me.TxtSumaWrBrutto)
        Me.GBoxPozycje.Controls.Add(Me.TxtSumaWrVat)
        Me.GBoxPozycje.Controls.Add(Me.TxtSumaWrNetto)
        Me.GBoxPozycje.Controls.Add(Me.LblRazem)
        Me.GBoxPozycje.Controls.Add(Me.ListVPozycje)
        Me.GBoxPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxPozycje.Location = New System.Drawing.Point(0, 0)
        Me.GBoxPozycje.Name = "GBoxPozycje"
        Me.GBoxPozycje.Size = New System.Drawing.Size(927, 400)
        Me.GBoxPozycje.TabIndex = 1
        Me.GBoxPozycje.TabStop = False
        Me.GBoxPozycje.Text = "Pozycje"
        '
        'BtPrzelicz
        '
        Me.BtPrzelicz.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtPrzelicz.ImageList = Me.ImgListBt
        Me.BtPrzelicz.Location = New System.Drawing.Point(765, 351)
        Me.BtPrzelicz.Name = "BtPrzelicz"
        Me.BtPrzelicz.Size = New System.Drawing.Size(28, 28)
        Me.BtPrzelicz.TabIndex = 27
        Me.BtPrzelicz.Text = "P"
        '
        'TxtSumaWrVatDoOdliczenia
        '
        Me.TxtSumaWrVatDoOdliczenia.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSumaWrVatDoOdliczenia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtSumaWrVatDoOdliczenia.Location = New System.Drawing.Point(654, 355)
        Me.TxtSumaWrVatDoOdliczenia.Name = "TxtSumaWrVatDoOdliczenia"
        Me.TxtSumaWrVatDoOdliczenia.Size = New System.Drawing.Size(100, 21)
        Me.TxtSumaWrVatDoOdliczenia.TabIndex = 13
        Me.TxtSumaWrVatDoOdliczenia.Text = "0,00"
        Me.TxtSumaWrVatDoOdliczenia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSumaWrNettoDoOdliczenia
        '
        Me.TxtSumaWrNettoDoOdliczenia.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSumaWrNettoDoOdliczenia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtSumaWrNettoDoOdliczenia.Location = New System.Drawing.Point(552, 355)
        Me.TxtSumaWrNettoDoOdliczenia.Name = "TxtSumaWrNettoDoOdliczenia"
        Me.TxtSumaWrNettoDoOdliczenia.Size = New System.Drawing.Size(100, 21)
        Me.TxtSumaWrNettoDoOdliczenia.TabIndex = 12
        Me.TxtSumaWrNettoDoOdliczenia.Text = "0,00"
        Me.TxtSumaWrNettoDoOdliczenia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPodsumowanie
        '
        Me.LblPodsumowanie.Location = New System.Drawing.Point(14, 215)
        Me.LblPodsumowanie.Name = "LblPodsumowanie"
        Me.LblPodsumowanie.Size = New System.Drawing.Size(120, 18)
        Me.LblPodsumowanie.TabIndex = 11
        Me.LblPodsumowanie.Text = "Podsumowanie"
        '
        'PnlTBarPozycje
        '
        Me.PnlTBarPozycje.Controls.Add(Me.TBarPozycje)
        Me.PnlTBarPozycje.Location = New System.Drawing.Point(14, 18)
        Me.PnlTBarPozycje.Name = "PnlTBarPozycje"
        Me.PnlTBarPozycje.Size = New System.Drawing.Size(341, 28)
        Me.PnlTBarPozycje.TabIndex = 10
        '
        'TBarPozycje
        '
        Me.TBarPozycje.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarPozycje.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarBtNew, Me.TBarBtOpen, Me.TBarBtSep01, Me.TBarBtDelete})
        Me.TBarPozycje.Divider = False
        Me.TBarPozycje.DropDownArrows = True
        Me.TBarPozycje.ImageList = Me.ImgListBt
        Me.TBarPozycje.Location = New System.Drawing.Point(0, 0)
        Me.TBarPozycje.Name = "TBarPozycje"
        Me.TBarPozycje.ShowToolTips = True
        Me.TBarPozycje.Size = New System.Drawing.Size(341, 26)
        Me.TBarPozycje.TabIndex = 1
        '
        'TBarBtNew
        '
        Me.TBarBtNew.ImageIndex = 0
        Me.TBarBtNew.Name = "TBarBtNew"
        Me.TBarBtNew.Tag = "NEWPOZYCJA"
        '
        'TBarBtOpen
        '
        Me.TBarBtOpen.ImageIndex = 1
        Me.TBarBtOpen.Name = "TBarBtOpen"
        Me.TBarBtOpen.Tag = "OPENPOZYCJA"
        '
        'TBarBtSep01
        '
        Me.TBarBtSep01.Name = "TBarBtSep01"
        Me.TBarBtSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtDelete
        '
        Me.TBarBtDelete.ImageIndex = 2
        Me.TBarBtDelete.Name = "TBarBtDelete"
        Me.TBarBtDelete.Tag = "DELETEPOZYCJA"
        '
        'ListVRazem
        '
        Me.ListVRazem.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHRazemStawka, Me.CHRazemWrNetto, Me.CHRazemWrVat, Me.CHRazemWrBrutto, Me.CHRazemNettoDoOdliczenia, Me.CHRazemVatDoOdliczenia})
        Me.ListVRazem.ContextMenu = Me.CtxMnuSumy
        Me.ListVRazem.FullRowSelect = True
        Me.ListVRazem.HideSelection = False
        Me.ListVRazem.Location = New System.Drawing.Point(14, 233)
        Me.ListVRazem.Name = "ListVRazem"
        Me.ListVRazem.Size = New System.Drawing.Size(901, 112)
        Me.ListVRazem.TabIndex = 9
        Me.ListVRazem.UseCompatibleStateImageBehavior = False
        Me.ListVRazem.View = System.Windows.Forms.View.Details
        '
        'CHRazemStawka
        '
        Me.CHRazemStawka.Text = "Stawka"
        Me.CHRazemStawka.Width = 180
        '
        'CHRazemWrNetto
        '
        Me.CHRazemWrNetto.Text = "Wartość netto"
        Me.CHRazemWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHRazemWrNetto.Width = 120
        '
        'CHRazemWrVat
        '
        Me.CHRazemWrVat.Text = "Wartość vat"
        Me.CHRazemWrVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHRazemWrVat.Width = 120
        '
        'CHRazemWrBrutto
        '
        Me.CHRazemWrBrutto.Text = "Wartość brutto"
        Me.CHRazemWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHRazemWrBrutto.Width = 120
        '
        'CHRazemNettoDoOdliczenia
        '
        Me.CHRazemNettoDoOdliczenia.Text = "Netto nal."
        Me.CHRazemNettoDoOdliczenia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHRazemNettoDoOdliczenia.Width = 100
        '
        'CHRazemVatDoOdliczenia
        '
        Me.CHRazemVatDoOdliczenia.Text = "Vat do odl."
        Me.CHRazemVatDoOdliczenia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHRazemVatDoOdliczenia.Width = 100
        '
        'CtxMnuSumy
        '
        Me.CtxMnuSumy.ImageList = Me.ImgListPozycje
        Me.CtxMnuSumy.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuSumyStawki, Me.CtxMnuSumyTypy})
        '
        'ImgListPozycje
        '
        Me.ImgListPozycje.ImageStream = CType(resources.GetObject("ImgListPozycje.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListPozycje.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListPozycje.Images.SetKeyName(0, "")
        Me.ImgListPozycje.Images.SetKeyName(1, "")
        '
        'CtxMnuSumyStawki
        '
        Me.CtxMnuSumyStawki.ImageIndex = 1
        Me.CtxMnuSumyStawki.Index = 0
        Me.CtxMnuSumyStawki.OwnerDraw = True
        Me.CtxMnuSumyStawki.Tag = "SUMUJSTAWKI"
        Me.CtxMnuSumyStawki.Text = "Sumuj wg stawek"
        '
        'CtxMnuSumyTypy
        '
        Me.CtxMnuSumyTypy.ImageIndex = 1
        Me.CtxMnuSumyTypy.Index = 1
        Me.CtxMnuSumyTypy.OwnerDraw = True
        Me.CtxMnuSumyTypy.Tag = "SUMUJTYPY"
        Me.CtxMnuSumyTypy.Text = "Sumuj wg typów"
        '
        'TxtSumaWrBrutto
        '
        Me.TxtSumaWrBrutto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSumaWrBrutto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtSumaWrBrutto.Location = New System.Drawing.Point(429, 355)
        Me.TxtSumaWrBrutto.Name = "TxtSumaWrBrutto"
        Me.TxtSumaWrBrutto.Size = New System.Drawing.Size(120, 21)
        Me.TxtSumaWrBrutto.TabIndex = 8
        Me.TxtSumaWrBrutto.Text = "0,00"
        Me.TxtSumaWrBrutto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSumaWrVat
        '
        Me.TxtSumaWrVat.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSumaWrVat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtSumaWrVat.Location = New System.Drawing.Point(309, 355)
        Me.TxtSumaWrVat.Name = "TxtSumaWrVat"
        Me.TxtSumaWrVat.Size = New System.Drawing.Size(120, 21)
        Me.TxtSumaWrVat.TabIndex = 7
        Me.TxtSumaWrVat.Text = "0,00"
        Me.TxtSumaWrVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSumaWrNetto
        '
        Me.TxtSumaWrNetto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSumaWrNetto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtSumaWrNetto.Location = New System.Drawing.Point(189, 355)
        Me.TxtSumaWrNetto.Name = "TxtSumaWrNetto"
        Me.TxtSumaWrNetto.Size = New System.Drawing.Size(120, 21)
        Me.TxtSumaWrNetto.TabIndex = 6
        Me.TxtSumaWrNetto.Text = "0,00"
        Me.TxtSumaWrNetto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblRazem
        '
        Me.LblRazem.Location = New System.Drawing.Point(60, 360)
        Me.LblRazem.Name = "LblRazem"
        Me.LblRazem.Size = New System.Drawing.Size(120, 14)
        Me.LblRazem.TabIndex = 2
        Me.LblRazem.Text = "Razem:"
        Me.LblRazem.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHRodzaj, Me.CHStawka, Me.CHWrNetto, Me.CHWrVat, Me.CHWrBrutto, Me.CHOkres, Me.CHWrNettoDoOdliczenia, Me.CHWrVatDoOdliczenia})
        Me.ListVPozycje.ContextMenu = Me.CtxMnuPozycje
        Me.ListVPozycje.FullRowSelect = True
        Me.ListVPozycje.HideSelection = False
        Me.ListVPozycje.Location = New System.Drawing.Point(14, 46)
        Me.ListVPozycje.MultiSelect = False
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(901, 158)
        Me.ListVPozycje.SmallImageList = Me.ImgListPozycje
        Me.ListVPozycje.TabIndex = 0
        Me.ListVPozycje.UseCompatibleStateImageBehavior = False
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'CHRodzaj
        '
        Me.CHRodzaj.Text = "Rodzaj"
        Me.CHRodzaj.Width = 120
        '
        'CHStawka
        '
        Me.CHStawka.Text = "Stawka"
        Me.CHStawka.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CHWrNetto
        '
        Me.CHWrNetto.Text = "Wartość netto"
        Me.CHWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWrNetto.Width = 100
        '
        'CHWrVat
        '
        Me.CHWrVat.Text = "Wartość vat"
        Me.CHWrVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWrVat.Width = 100
        '
        'CHWrBrutto
        '
        Me.CHWrBrutto.Text = "Wartość brutto"
        Me.CHWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWrBrutto.Width = 100
        '
        'CHOkres
        '
        Me.CHOkres.Text = "Okres"
        '
        'CHWrNettoDoOdliczenia
        '
        Me.CHWrNettoDoOdliczenia.Text = "Netto do odl."
        Me.CHWrNettoDoOdliczenia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWrNettoDoOdliczenia.Width = 100
        '
        'CHWrVatDoOdliczenia
        '
        Me.CHWrVatDoOdliczenia.Text = "Vat do odl."
        Me.CHWrVatDoOdliczenia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWrVatDoOdliczenia.Width = 100
        '
        'CtxMnuPozycje
        '
        Me.CtxMnuPozycje.ImageList = Me.ImgListBt
        Me.CtxMnuPozycje.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuPozycjeNew, Me.CtxMnuPozycjeOpen, Me.CtxMnuPozycjeSep01, Me.CtxMnuPozycjeDelete})
        '
        'CtxMnuPozycjeNew
        '
        Me.CtxMnuPozycjeNew.ImageIndex = 0
        Me.CtxMnuPozycjeNew.Index = 0
        Me.CtxMnuPozycjeNew.OwnerDraw = True
        Me.CtxMnuPozycjeNew.Tag = "NEWPOZYCJA"
        Me.CtxMnuPozycjeNew.Text = "Nowa pozycja ..."
        '
        'CtxMnuPozycjeOpen
        '
        Me.CtxMnuPozycjeOpen.ImageIndex = 1
        Me.CtxMnuPozycjeOpen.Index = 1
        Me.CtxMnuPozycjeOpen.OwnerDraw = True
        Me.CtxMnuPozycjeOpen.Tag = "OPENPOZYCJA"
        Me.CtxMnuPozycjeOpen.Text = "Edycja ..."
        '
        'CtxMnuPozycjeSep01
        '
        Me.CtxMnuPozycjeSep01.Index = 2
        Me.CtxMnuPozycjeSep01.Tag = ""
        Me.CtxMnuPozycjeSep01.Text = "-"
        '
        'CtxMnuPozycjeDelete
        '
        Me.CtxMnuPozycjeDelete.ImageIndex = 2
        Me.CtxMnuPozycjeDelete.Index = 3
        Me.CtxMnuPozycjeDelete.OwnerDraw = True
        Me.CtxMnuPozycjeDelete.Tag = "DELETEPOZYCJA"
        Me.CtxMnuPozycjeDelete.Text = "Usuń ..."
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabDokument)
        Me.Tab.Controls.Add(Me.TabJpkV7)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(941, 630)
        Me.Tab.TabIndex = 2
        '
        'TabDokument
        '
        Me.TabDokument.Controls.Add(Me.PnlDokumentPozycje)
        Me.TabDokument.Controls.Add(Me.PnlDokumentTop)
        Me.TabDokument.Location = New System.Drawing.Point(4, 25)
        Me.TabDokument.Name = "TabDokument"
        Me.TabDokument.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDokument.Size = New System.Drawing.Size(933, 601)
        Me.TabDokument.TabIndex = 0
        Me.TabDokument.Text = "Dokument"
        Me.TabDokument.UseVisualStyleBackColor = True
        '
        'PnlDokumentPozycje
        '
        Me.PnlDokumentPozycje.Controls.Add(Me.GBoxPozycje)
        Me.PnlDokumentPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlDokumentPozycje.Location = New System.Drawing.Point(3, 198)
        Me.PnlDokumentPozycje.Name = "PnlDokumentPozycje"
        Me.PnlDokumentPozycje.Size = New System.Drawing.Size(927, 400)
        Me.PnlDokumentPozycje.TabIndex = 3
        '
        'PnlDokumentTop
        '
        Me.PnlDokumentTop.Controls.Add(Me.GBoxTop)
        Me.PnlDokumentTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlDokumentTop.Location = New System.Drawing.Point(3, 3)
        Me.PnlDokumentTop.Name = "PnlDokumentTop"
        Me.PnlDokumentTop.Size = New System.Drawing.Size(927, 195)
        Me.PnlDokumentTop.TabIndex = 2
        '
        'TabJpkV7
        '
        Me.TabJpkV7.Controls.Add(Me.PnlJpkV7ListV)
        Me.TabJpkV7.Controls.Add(Me.PnlJpkV7Top)
        Me.TabJpkV7.Location = New System.Drawing.Point(4, 25)
        Me.TabJpkV7.Name = "TabJpkV7"
        Me.TabJpkV7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabJpkV7.Size = New System.Drawing.Size(933, 601)
        Me.TabJpkV7.TabIndex = 1
        Me.TabJpkV7.Text = "Dodatkowe informacje dla JPK V7"
        Me.TabJpkV7.UseVisualStyleBackColor = True
        '
        'PnlJpkV7ListV
        '
        Me.PnlJpkV7ListV.Controls.Add(Me.ListVDodInfJpkV7)
        Me.PnlJpkV7ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlJpkV7ListV.Location = New System.Drawing.Point(3, 24)
        Me.PnlJpkV7ListV.Name = "PnlJpkV7ListV"
        Me.PnlJpkV7ListV.Size = New System.Drawing.Size(927, 574)
        Me.PnlJpkV7ListV.TabIndex = 1
        '
        'ListVDodInfJpkV7
        '
        Me.ListVDodInfJpkV7.CheckBoxes = True
        Me.ListVDodInfJpkV7.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHDodInfJpkV7FieldName, Me.CHDodInfJpkV7Info})
        Me.ListVDodInfJpkV7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVDodInfJpkV7.FullRowSelect = True
        Me.ListVDodInfJpkV7.HideSelection = False
        Me.ListVDodInfJpkV7.Location = New System.Drawing.Point(0, 0)
        Me.ListVDodInfJpkV7.MultiSelect = False
        Me.ListVDodInfJpkV7.Name = "ListVDodInfJpkV7"
        Me.ListVDodInfJpkV7.Size = New System.Drawing.Size(927, 574)
        Me.ListVDodInfJpkV7.TabIndex = 1
        Me.ListVDodInfJpkV7.UseCompatibleStateImageBehavior = False
        Me.ListVDodInfJpkV7.View = System.Windows.Forms.View.Details
        '
        'CHDodInfJpkV7FieldName
        '
        Me.CHDodInfJpkV7FieldName.Text = "Nazwa pola"
        Me.CHDodInfJpkV7FieldName.Width = 140
        '
        'CHDodInfJpkV7Info
        '
        Me.CHDodInfJpkV7Info.Text = "Informacje dodatkowe"
        Me.CHDodInfJpkV7Info.Width = 600
        '
        'PnlJpkV7Top
        '
        Me.PnlJpkV7Top.Controls.Add(Me.GroupBox1)
        Me.PnlJpkV7Top.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlJpkV7Top.Location = New System.Drawing.Point(3, 3)
        Me.PnlJpkV7Top.Name = "PnlJpkV7Top"
        Me.PnlJpkV7Top.Size = New System.Drawing.Size(927, 21)
        Me.PnlJpkV7Top.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(927, 21)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'frmDokumentVat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(941, 667)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDokumentVat"
        Me.Text = "Dokument vat"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.GBoxPozycje.ResumeLayout(False)
        Me.PnlTBarPozycje.ResumeLayout(False)
        Me.PnlTBarPozycje.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.TabDokument.ResumeLayout(False)
        Me.PnlDokumentPozycje.ResumeLayout(False)
        Me.PnlDokumentTop.ResumeLayout(False)
        Me.TabJpkV7.ResumeLayout(False)
        Me.PnlJpkV7ListV.ResumeLayout(False)
        Me.PnlJpkV7Top.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents LblRejestr As System.Windows.Forms.Label
    Friend WithEvents CboRejestr As System.Windows.Forms.ComboBox
    Friend WithEvents LblDataZdarzenia As System.Windows.Forms.Label
    Friend WithEvents DtDataZdarzenia As torlerel.PVDtPicker
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As torlerel.PVDtPicker
    Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
    Friend WithEvents LblKontrahent As System.Windows.Forms.Label
    Friend WithEvents GBoxPozycje As System.Windows.Forms.GroupBox
    Friend WithEvents BtKontrahenci As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents ListVPozycje As System.Windows.Forms.ListView
    Friend WithEvents CHStawka As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWrNetto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWrVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWrBrutto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHRodzaj As System.Windows.Forms.ColumnHeader
    Friend WithEvents TBarPozycje As System.Windows.Forms.ToolBar
    Friend WithEvents TBarBtNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents LblRazem As System.Windows.Forms.Label
    Friend WithEvents ListVRazem As System.Windows.Forms.ListView
    Friend WithEvents CHRazemStawka As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHRazemWrNetto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHRazemWrVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHRazemWrBrutto As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtNrDokumentu As System.Windows.Forms.TextBox
    Friend WithEvents TxtKontrahent As System.Windows.Forms.TextBox
    Friend WithEvents PnlTBarPozycje As System.Windows.Forms.Panel
    Friend WithEvents ImgListPozycje As System.Windows.Forms.ImageList
    Friend WithEvents TxtSumaWrVat As System.Windows.Forms.Label
    Friend WithEvents TxtSumaWrNetto As System.Windows.Forms.Label
    Friend WithEvents TxtSumaWrBrutto As System.Windows.Forms.Label
    Friend WithEvents CtxMnuPozycje As PVContextMenu
    Friend CtxMnuPozycjeNew As PVContextMenu.CMenuItem
    Friend CtxMnuPozycjeOpen As PVContextMenu.CMenuItem
    Friend CtxMnuPozycjeSep01 As PVContextMenu.CMenuItem
    Friend WithEvents LblPodsumowanie As System.Windows.Forms.Label
    Friend CtxMnuPozycjeDelete As PVContextMenu.CMenuItem
    Friend WithEvents CtxMnuSumy As PVContextMenu
    Friend CtxMnuSumyStawki As PVContextMenu.CMenuItem
    Friend CtxMnuSumyTypy As PVContextMenu.CMenuItem
    Friend WithEvents CHWrNettoDoOdliczenia As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWrVatDoOdliczenia As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHRazemNettoDoOdliczenia As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHRazemVatDoOdliczenia As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtSumaWrVatDoOdliczenia As System.Windows.Forms.Label
    Friend WithEvents TxtSumaWrNettoDoOdliczenia As System.Windows.Forms.Label
    Friend WithEvents BtPrzelicz As System.Windows.Forms.Button
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabDokument As System.Windows.Forms.TabPage
    Friend WithEvents TabJpkV7 As System.Windows.Forms.TabPage
    Friend WithEvents PnlDokumentPozycje As System.Windows.Forms.Panel
    Friend WithEvents PnlDokumentTop As System.Windows.Forms.Panel
    Friend WithEvents PnlJpkV7ListV As System.Windows.Forms.Panel
    Friend WithEvents PnlJpkV7Top As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListVDodInfJpkV7 As System.Windows.Forms.ListView
    Friend WithEvents CHDodInfJpkV7FieldName As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDodInfJpkV7Info As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblJpk_V7_Dokument As System.Windows.Forms.Label
    Friend WithEvents CboJPK_V7_Dokument As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CboZnacznikKsef As ComboBox
    Friend WithEvents TxtKsefNumber As TextBox
    Friend WithEvents LblZnacznikKsefOpis As Label
    Friend WithEvents CHOkres As ColumnHeader
End Class
