<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentKasowy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentKasowy))
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.TxtReszta = New System.Windows.Forms.Label()
        Me.LblReszta = New System.Windows.Forms.Label()
        Me.LblGotowka = New System.Windows.Forms.Label()
        Me.TxtGotowka = New System.Windows.Forms.TextBox()
        Me.TxtWrRazem = New System.Windows.Forms.Label()
        Me.ListVPozycje = New System.Windows.Forms.ListView()
        Me.CHTytul = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHKwota = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.BtPozycjaSave = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.LblRazem = New System.Windows.Forms.Label()
        Me.TxtKontoNazwa = New System.Windows.Forms.TextBox()
        Me.TxtKontoNr = New System.Windows.Forms.TextBox()
        Me.LblKonto = New System.Windows.Forms.Label()
        Me.TxtNrRaportu = New System.Windows.Forms.TextBox()
        Me.LblNrRaportu = New System.Windows.Forms.Label()
        Me.BtPlanKont = New System.Windows.Forms.Button()
        Me.LblKwota = New System.Windows.Forms.Label()
        Me.TxtKwota = New System.Windows.Forms.TextBox()
        Me.TxtKontrahentPoczta = New System.Windows.Forms.TextBox()
        Me.LblKontrahentPoczta = New System.Windows.Forms.Label()
        Me.TxtKontrahentUlica = New System.Windows.Forms.TextBox()
        Me.LblKontrahentUlica = New System.Windows.Forms.Label()
        Me.TxtKontrahentNazwa = New System.Windows.Forms.TextBox()
        Me.LblKontrahentNazwa = New System.Windows.Forms.Label()
        Me.TxtTresc = New System.Windows.Forms.TextBox()
        Me.LblTresc = New System.Windows.Forms.Label()
        Me.LblTypDokumentu = New System.Windows.Forms.Label()
        Me.CboTypDokumentu = New System.Windows.Forms.ComboBox()
        Me.LblDataDokumentu = New System.Windows.Forms.Label()
        Me.DtDataDokumentu = New torlerel.PVDtPicker()
        Me.ImgListCtx = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuListV = New torlerel.PVContextMenu()
        Me.CtxMnuListVNew = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVSep01 = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVDelete = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVDeleteAll = New torlerel.PVContextMenu.CMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtInfoDod = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(482, 507)
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxTop)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(482, 507)
        Me.PnlFill.TabIndex = 0
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.TxtInfoDod)
        Me.GBoxTop.Controls.Add(Me.Label1)
        Me.GBoxTop.Controls.Add(Me.TxtReszta)
        Me.GBoxTop.Controls.Add(Me.LblReszta)
        Me.GBoxTop.Controls.Add(Me.LblGotowka)
        Me.GBoxTop.Controls.Add(Me.TxtGotowka)
        Me.GBoxTop.Controls.Add(Me.TxtWrRazem)
        Me.GBoxTop.Controls.Add(Me.ListVPozycje)
        Me.GBoxTop.Controls.Add(Me.BtPozycjaSave)
        Me.GBoxTop.Controls.Add(Me.LblRazem)
        Me.GBoxTop.Controls.Add(Me.TxtKontoNazwa)
        Me.GBoxTop.Controls.Add(Me.TxtKontoNr)
        Me.GBoxTop.Controls.Add(Me.LblKonto)
        Me.GBoxTop.Controls.Add(Me.TxtNrRaportu)
        Me.GBoxTop.Controls.Add(Me.LblNrRaportu)
        Me.GBoxTop.Controls.Add(Me.BtPlanKont)
        Me.GBoxTop.Controls.Add(Me.LblKwota)
        Me.GBoxTop.Controls.Add(Me.TxtKwota)
        Me.GBoxTop.Controls.Add(Me.TxtKontrahentPoczta)
        Me.GBoxTop.Controls.Add(Me.LblKontrahentPoczta)
        Me.GBoxTop.Controls.Add(Me.TxtKontrahentUlica)
        Me.GBoxTop.Controls.Add(Me.LblKontrahentUlica)
        Me.GBoxTop.Controls.Add(Me.TxtKontrahentNazwa)
        Me.GBoxTop.Controls.Add(Me.LblKontrahentNazwa)
        Me.GBoxTop.Controls.Add(Me.TxtTresc)
        Me.GBoxTop.Controls.Add(Me.LblTresc)
        Me.GBoxTop.Controls.Add(Me.LblTypDokumentu)
        Me.GBoxTop.Controls.Add(Me.CboTypDokumentu)
        Me.GBoxTop.Controls.Add(Me.LblDataDokumentu)
        Me.GBoxTop.Controls.Add(Me.DtDataDokumentu)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(482, 507)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        '
        'TxtReszta
        '
        Me.TxtReszta.BackColor = System.Drawing.SystemColors.Window
        Me.TxtReszta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtReszta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtReszta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtReszta.Location = New System.Drawing.Point(194, 462)
        Me.TxtReszta.Name = "TxtReszta"
        Me.TxtReszta.Size = New System.Drawing.Size(135, 23)
        Me.TxtReszta.TabIndex = 41
        Me.TxtReszta.Text = "0,00"
        Me.TxtReszta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblReszta
        '
        Me.LblReszta.Location = New System.Drawing.Point(227, 441)
        Me.LblReszta.Name = "LblReszta"
        Me.LblReszta.Size = New System.Drawing.Size(102, 18)
        Me.LblReszta.TabIndex = 42
        Me.LblReszta.Text = "Reszta"
        Me.LblReszta.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'LblGotowka
        '
        Me.LblGotowka.Location = New System.Drawing.Point(368, 441)
        Me.LblGotowka.Name = "LblGotowka"
        Me.LblGotowka.Size = New System.Drawing.Size(105, 18)
        Me.LblGotowka.TabIndex = 40
        Me.LblGotowka.Text = "Gotówka"
        Me.LblGotowka.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TxtGotowka
        '
        Me.TxtGotowka.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtGotowka.Location = New System.Drawing.Point(335, 462)
        Me.TxtGotowka.MaxLength = 30
        Me.TxtGotowka.Name = "TxtGotowka"
        Me.TxtGotowka.Size = New System.Drawing.Size(135, 23)
        Me.TxtGotowka.TabIndex = 39
        Me.TxtGotowka.Tag = ""
        Me.TxtGotowka.Text = "0,00"
        Me.TxtGotowka.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtWrRazem
        '
        Me.TxtWrRazem.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWrRazem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtWrRazem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtWrRazem.ForeColor = System.Drawing.Color.Red
        Me.TxtWrRazem.Location = New System.Drawing.Point(335, 407)
        Me.TxtWrRazem.Name = "TxtWrRazem"
        Me.TxtWrRazem.Size = New System.Drawing.Size(135, 20)
        Me.TxtWrRazem.TabIndex = 13
        Me.TxtWrRazem.Text = "0,00"
        Me.TxtWrRazem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHTytul, Me.CHKwota})
        Me.ListVPozycje.Location = New System.Drawing.Point(12, 281)
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(458, 98)
        Me.ListVPozycje.SmallImageList = Me.ImgListV
        Me.ListVPozycje.TabIndex = 10
        Me.ListVPozycje.UseCompatibleStateImageBehavior = False
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'CHTytul
        '
        Me.CHTytul.Text = "Tytułem"
        Me.CHTytul.Width = 290
        '
        'CHKwota
        '
        Me.CHKwota.Text = "Kwota"
        Me.CHKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHKwota.Width = 108
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "Forsa.ico")
        '
        'BtPozycjaSave
        '
        Me.BtPozycjaSave.ImageIndex = 1
        Me.BtPozycjaSave.ImageList = Me.ImgListBt
        Me.BtPozycjaSave.Location = New System.Drawing.Point(446, 245)
        Me.BtPozycjaSave.Name = "BtPozycjaSave"
        Me.BtPozycjaSave.Size = New System.Drawing.Size(24, 23)
        Me.BtPozycjaSave.TabIndex = 9
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "Save.ico")
        Me.ImgListBt.Images.SetKeyName(2, "Delete16.ico")
        '
        'LblRazem
        '
        Me.LblRazem.Location = New System.Drawing.Point(368, 386)
        Me.LblRazem.Name = "LblRazem"
        Me.LblRazem.Size = New System.Drawing.Size(102, 18)
        Me.LblRazem.TabIndex = 38
        Me.LblRazem.Text = "Razem"
        Me.LblRazem.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TxtKontoNazwa
        '
        Me.TxtKontoNazwa.Enabled = False
        Me.TxtKontoNazwa.Location = New System.Drawing.Point(110, 407)
        Me.TxtKontoNazwa.Name = "TxtKontoNazwa"
        Me.TxtKontoNazwa.Size = New System.Drawing.Size(219, 22)
        Me.TxtKontoNazwa.TabIndex = 12
        '
        'TxtKontoNr
        '
        Me.TxtKontoNr.Enabled = False
        Me.TxtKontoNr.Location = New System.Drawing.Point(12, 407)
        Me.TxtKontoNr.Name = "TxtKontoNr"
        Me.TxtKontoNr.Size = New System.Drawing.Size(92, 22)
        Me.TxtKontoNr.TabIndex = 11
        '
        'LblKonto
        '
        Me.LblKonto.Location = New System.Drawing.Point(9, 386)
        Me.LblKonto.Name = "LblKonto"
        Me.LblKonto.Size = New System.Drawing.Size(95, 18)
        Me.LblKonto.TabIndex = 34
        Me.LblKonto.Text = "Konto księgowe"
        Me.LblKonto.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNrRaportu
        '
        Me.TxtNrRaportu.Enabled = False
        Me.TxtNrRaportu.Location = New System.Drawing.Point(231, 35)
        Me.TxtNrRaportu.Name = "TxtNrRaportu"
        Me.TxtNrRaportu.Size = New System.Drawing.Size(117, 22)
        Me.TxtNrRaportu.TabIndex = 1
        '
        'LblNrRaportu
        '
        Me.LblNrRaportu.Location = New System.Drawing.Point(228, 9)
        Me.LblNrRaportu.Name = "LblNrRaportu"
        Me.LblNrRaportu.Size = New System.Drawing.Size(120, 23)
        Me.LblNrRaportu.TabIndex = 32
        Me.LblNrRaportu.Text = "Raport kasowy"
        Me.LblNrRaportu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'BtPlanKont
        '
        Me.BtPlanKont.ImageIndex = 0
        Me.BtPlanKont.ImageList = Me.ImgListBt
        Me.BtPlanKont.Location = New System.Drawing.Point(446, 83)
        Me.BtPlanKont.Name = "BtPlanKont"
        Me.BtPlanKont.Size = New System.Drawing.Size(24, 22)
        Me.BtPlanKont.TabIndex = 4
        '
        'LblKwota
        '
        Me.LblKwota.Location = New System.Drawing.Point(332, 224)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(105, 18)
        Me.LblKwota.TabIndex = 30
        Me.LblKwota.Text = "Kwota"
        Me.LblKwota.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TxtKwota
        '
        Me.TxtKwota.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtKwota.Location = New System.Drawing.Point(335, 245)
        Me.TxtKwota.MaxLength = 30
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(105, 23)
        Me.TxtKwota.TabIndex = 8
        Me.TxtKwota.Tag = ""
        Me.TxtKwota.Text = "0,00"
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKontrahentPoczta
        '
        Me.TxtKontrahentPoczta.Location = New System.Drawing.Point(231, 134)
        Me.TxtKontrahentPoczta.Name = "TxtKontrahentPoczta"
        Me.TxtKontrahentPoczta.Size = New System.Drawing.Size(239, 22)
        Me.TxtKontrahentPoczta.TabIndex = 6
        '
        'LblKontrahentPoczta
        '
        Me.LblKontrahentPoczta.Location = New System.Drawing.Point(228, 113)
        Me.LblKontrahentPoczta.Name = "LblKontrahentPoczta"
        Me.LblKontrahentPoczta.Size = New System.Drawing.Size(195, 18)
        Me.LblKontrahentPoczta.TabIndex = 27
        Me.LblKontrahentPoczta.Text = "Kod pocztowy i poczta"
        Me.LblKontrahentPoczta.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtKontrahentUlica
        '
        Me.TxtKontrahentUlica.Location = New System.Drawing.Point(13, 134)
        Me.TxtKontrahentUlica.Name = "TxtKontrahentUlica"
        Me.TxtKontrahentUlica.Size = New System.Drawing.Size(212, 22)
        Me.TxtKontrahentUlica.TabIndex = 5
        '
        'LblKontrahentUlica
        '
        Me.LblKontrahentUlica.Location = New System.Drawing.Point(10, 113)
        Me.LblKontrahentUlica.Name = "LblKontrahentUlica"
        Me.LblKontrahentUlica.Size = New System.Drawing.Size(159, 18)
        Me.LblKontrahentUlica.TabIndex = 25
        Me.LblKontrahentUlica.Text = "Ulica i nr domu"
        Me.LblKontrahentUlica.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtKontrahentNazwa
        '
        Me.TxtKontrahentNazwa.Location = New System.Drawing.Point(13, 83)
        Me.TxtKontrahentNazwa.Name = "TxtKontrahentNazwa"
        Me.TxtKontrahentNazwa.Size = New System.Drawing.Size(427, 22)
        Me.TxtKontrahentNazwa.TabIndex = 3
        '
        'LblKontrahentNazwa
        '
        Me.LblKontrahentNazwa.Location = New System.Drawing.Point(10, 62)
        Me.LblKontrahentNazwa.Name = "LblKontrahentNazwa"
        Me.LblKontrahentNazwa.Size = New System.Drawing.Size(215, 18)
        Me.LblKontrahentNazwa.TabIndex = 23
        Me.LblKontrahentNazwa.Text = "Nazwa kontrahenta"
        Me.LblKontrahentNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtTresc
        '
        Me.TxtTresc.Location = New System.Drawing.Point(12, 245)
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(317, 22)
        Me.TxtTresc.TabIndex = 7
        '
        'LblTresc
        '
        Me.LblTresc.Location = New System.Drawing.Point(12, 224)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(213, 18)
        Me.LblTresc.TabIndex = 21
        Me.LblTresc.Text = "Tytuł wpłaty/wypłaty"
        Me.LblTresc.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblTypDokumentu
        '
        Me.LblTypDokumentu.Location = New System.Drawing.Point(12, 9)
        Me.LblTypDokumentu.Name = "LblTypDokumentu"
        Me.LblTypDokumentu.Size = New System.Drawing.Size(184, 23)
        Me.LblTypDokumentu.TabIndex = 20
        Me.LblTypDokumentu.Text = "Dokument"
        Me.LblTypDokumentu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboTypDokumentu
        '
        Me.CboTypDokumentu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypDokumentu.Location = New System.Drawing.Point(12, 35)
        Me.CboTypDokumentu.Name = "CboTypDokumentu"
        Me.CboTypDokumentu.Size = New System.Drawing.Size(213, 24)
        Me.CboTypDokumentu.TabIndex = 0
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.Location = New System.Drawing.Point(354, 9)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(116, 23)
        Me.LblDataDokumentu.TabIndex = 18
        Me.LblDataDokumentu.Text = "Data dokumentu"
        Me.LblDataDokumentu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(354, 35)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(116, 22)
        Me.DtDataDokumentu.TabIndex = 2
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'ImgListCtx
        '
        Me.ImgListCtx.ImageStream = CType(resources.GetObject("ImgListCtx.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListCtx.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListCtx.Images.SetKeyName(0, "")
        Me.ImgListCtx.Images.SetKeyName(1, "")
        Me.ImgListCtx.Images.SetKeyName(2, "")
        '
        'CtxMnuListV
        '
        Me.CtxMnuListV.ImageList = Me.ImgListCtx
        Me.CtxMnuListV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuListVNew, Me.CtxMnuListVSep01, Me.CtxMnuListVDelete, Me.CtxMnuListVDeleteAll})
        '
        'CtxMnuListVNew
        '
        Me.CtxMnuListVNew.ImageIndex = 0
        Me.CtxMnuListVNew.Index = 0
        Me.CtxMnuListVNew.OwnerDraw = True
        Me.CtxMnuListVNew.Tag = "NEW"
        Me.CtxMnuListVNew.Text = "Dodaj ..."
        '
        'CtxMnuListVSep01
        '
        Me.CtxMnuListVSep01.Index = 1
        Me.CtxMnuListVSep01.Tag = ""
        Me.CtxMnuListVSep01.Text = "-"
        '
        'CtxMnuListVDelete
        '
        Me.CtxMnuListVDelete.ImageIndex = 2
        Me.CtxMnuListVDelete.Index = 2
        Me.CtxMnuListVDelete.OwnerDraw = True
        Me.CtxMnuListVDelete.Tag = "DELETE"
        Me.CtxMnuListVDelete.Text = "Usuń ..."
        '
        'CtxMnuListVDeleteAll
        '
        Me.CtxMnuListVDeleteAll.ImageIndex = 2
        Me.CtxMnuListVDeleteAll.Index = 3
        Me.CtxMnuListVDeleteAll.OwnerDraw = True
        Me.CtxMnuListVDeleteAll.Tag = "DELETEALL"
        Me.CtxMnuListVDeleteAll.Text = "Usuń wszystkie pozycje"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 166)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 18)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Dotyczy"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtInfoDod
        '
        Me.TxtInfoDod.Location = New System.Drawing.Point(15, 187)
        Me.TxtInfoDod.MaxLength = 200
        Me.TxtInfoDod.Name = "TxtInfoDod"
        Me.TxtInfoDod.Size = New System.Drawing.Size(455, 22)
        Me.TxtInfoDod.TabIndex = 7
        '
        'frmDokumentKasowy
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(482, 544)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDokumentKasowy"
        Me.Text = "Dokument kasowy"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents DtDataDokumentu As torlerel.PVDtPicker
    Friend WithEvents LblTypDokumentu As System.Windows.Forms.Label
    Friend WithEvents CboTypDokumentu As System.Windows.Forms.ComboBox
    Friend WithEvents TxtKontrahentNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblKontrahentNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents LblTresc As System.Windows.Forms.Label
    Friend WithEvents TxtKontrahentPoczta As System.Windows.Forms.TextBox
    Friend WithEvents LblKontrahentPoczta As System.Windows.Forms.Label
    Friend WithEvents TxtKontrahentUlica As System.Windows.Forms.TextBox
    Friend WithEvents LblKontrahentUlica As System.Windows.Forms.Label
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox
    Friend WithEvents BtPlanKont As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents TxtNrRaportu As System.Windows.Forms.TextBox
    Friend WithEvents LblNrRaportu As System.Windows.Forms.Label
    Friend WithEvents TxtKontoNr As System.Windows.Forms.TextBox
    Friend WithEvents LblKonto As System.Windows.Forms.Label
    Friend WithEvents TxtKontoNazwa As System.Windows.Forms.TextBox
    Friend WithEvents BtPozycjaSave As System.Windows.Forms.Button
    Friend WithEvents LblRazem As System.Windows.Forms.Label
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents ListVPozycje As System.Windows.Forms.ListView
    Friend WithEvents CHTytul As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKwota As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtWrRazem As System.Windows.Forms.Label
    Friend WithEvents ImgListCtx As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuListV As torlerel.PVContextMenu
    Friend CtxMnuListVNew As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVDelete As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVDeleteAll As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents TxtReszta As System.Windows.Forms.Label
    Friend WithEvents LblReszta As System.Windows.Forms.Label
    Friend WithEvents LblGotowka As System.Windows.Forms.Label
    Friend WithEvents TxtGotowka As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtInfoDod As System.Windows.Forms.TextBox
End Class
