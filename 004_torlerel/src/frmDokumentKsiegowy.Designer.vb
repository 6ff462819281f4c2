<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentKsiegowy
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

    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents LblNrDokumentu As System.Windows.Forms.Label
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents DtDataDokumentu As torlerel.PVDtPicker
    Friend WithEvents LblDataDokumentu As System.Windows.Forms.Label
    Friend WithEvents LblDataZdarzenia As System.Windows.Forms.Label
    Friend WithEvents DtDataZdarzenia As torlerel.PVDtPicker
    Friend WithEvents LblTerminPlatnosci As System.Windows.Forms.Label
    Friend WithEvents DtTerminPlatnosci As torlerel.PVDtPicker
    Friend WithEvents LblRejestr As System.Windows.Forms.Label
    Friend WithEvents CboRejestr As System.Windows.Forms.ComboBox
    Friend WithEvents LblTresc As System.Windows.Forms.Label
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents GBoxPozycje As System.Windows.Forms.GroupBox
    Friend WithEvents ListVPozycje As System.Windows.Forms.ListView
    Friend WithEvents CHListVPozycjeLp As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeOpis As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeKonto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeKwotaWn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozycjeKwotaMa As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtNrDok As System.Windows.Forms.TextBox
    Friend WithEvents ILstListVPozycje As System.Windows.Forms.ImageList
    Friend WithEvents BtNew As System.Windows.Forms.Button
    Friend WithEvents CtlZapis As torlerel.PVZapisKsiegowy
    Friend WithEvents CtlSumaZapisow As torlerel.PVCtlCboSumyZapisow
    Friend WithEvents BtDelete As System.Windows.Forms.Button
    Friend WithEvents CtxMnuRozach As torlerel.PVContextMenu
    Friend CtxMnuRozachRozliczenia As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents GBoxVat As System.Windows.Forms.GroupBox
    Friend WithEvents IListCtxMnuRozrach As System.Windows.Forms.ImageList
    Friend WithEvents LblNetto As System.Windows.Forms.Label
    Friend WithEvents TxtVatNetto As System.Windows.Forms.Label
    Friend WithEvents TxtVatVat As System.Windows.Forms.Label
    Friend WithEvents LblVat As System.Windows.Forms.Label
    Friend WithEvents TxtVatBrutto As System.Windows.Forms.Label
    Friend WithEvents LblBrutto As System.Windows.Forms.Label
    Friend WithEvents BtVatAddDelete As System.Windows.Forms.Button
    Friend WithEvents BtVatOpen As System.Windows.Forms.Button
    Friend WithEvents BtSaveAsWzorzec As System.Windows.Forms.Button
    Friend WithEvents BtWzorzecKosztow As System.Windows.Forms.Button
    Friend WithEvents TxtVatVatDoOdliczenia As System.Windows.Forms.Label
    Friend WithEvents TxtVatNettoDoOdliczenia As System.Windows.Forms.Label
    Friend WithEvents BtVatNewPozycja As System.Windows.Forms.Button
    Friend WithEvents CHListVPozycjeCecha As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNrKsef As System.Windows.Forms.TextBox
    Friend WithEvents ChkKsef As System.Windows.Forms.CheckBox
    Friend WithEvents BtWzorzec As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentKsiegowy))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.TxtNrKsef = New System.Windows.Forms.TextBox()
        Me.LblTresc = New System.Windows.Forms.Label()
        Me.TxtTresc = New System.Windows.Forms.TextBox()
        Me.LblRejestr = New System.Windows.Forms.Label()
        Me.CboRejestr = New System.Windows.Forms.ComboBox()
        Me.LblTerminPlatnosci = New System.Windows.Forms.Label()
        Me.DtTerminPlatnosci = New torlerel.PVDtPicker()
        Me.LblDataZdarzenia = New System.Windows.Forms.Label()
        Me.DtDataZdarzenia = New torlerel.PVDtPicker()
        Me.LblDataDokumentu = New System.Windows.Forms.Label()
        Me.DtDataDokumentu = New torlerel.PVDtPicker()
        Me.LblNrDokumentu = New System.Windows.Forms.Label()
        Me.TxtNrDok = New System.Windows.Forms.TextBox()
        Me.LblOkres = New System.Windows.Forms.Label()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox()
        Me.BtWzorzecKosztow = New System.Windows.Forms.Button()
        Me.BtVatNewPozycja = New System.Windows.Forms.Button()
        Me.BtSaveAsWzorzec = New System.Windows.Forms.Button()
        Me.BtWzorzec = New System.Windows.Forms.Button()
        Me.CtlSumaZapisow = New torlerel.PVCtlCboSumyZapisow()
        Me.BtDelete = New System.Windows.Forms.Button()
        Me.CtlZapis = New torlerel.PVZapisKsiegowy()
        Me.BtNew = New System.Windows.Forms.Button()
        Me.ListVPozycje = New System.Windows.Forms.ListView()
        Me.CHListVPozycjeLp = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeOpis = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeKonto = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeKwotaWn = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeKwotaMa = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozycjeCecha = New System.Windows.Forms.ColumnHeader()
        Me.CtxMnuRozach = New torlerel.PVContextMenu()
        Me.IListCtxMnuRozrach = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuRozachRozliczenia = New torlerel.PVContextMenu.CMenuItem()
        Me.ILstListVPozycje = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxVat = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtVatVatDoOdliczenia = New System.Windows.Forms.Label()
        Me.TxtVatNettoDoOdliczenia = New System.Windows.Forms.Label()
        Me.BtVatAddDelete = New System.Windows.Forms.Button()
        Me.TxtVatBrutto = New System.Windows.Forms.Label()
        Me.LblBrutto = New System.Windows.Forms.Label()
        Me.TxtVatVat = New System.Windows.Forms.Label()
        Me.LblVat = New System.Windows.Forms.Label()
        Me.TxtVatNetto = New System.Windows.Forms.Label()
        Me.LblNetto = New System.Windows.Forms.Label()
        Me.BtVatOpen = New System.Windows.Forms.Button()
        Me.ChkKsef = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.GBoxPozycje.SuspendLayout()
        Me.GBoxVat.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxVat)
        Me.PanelFill.Controls.Add(Me.GBoxPozycje)
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelFill.Size = New System.Drawing.Size(783, 606)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.ChkKsef)
        Me.GBox01.Controls.Add(Me.TxtNrKsef)
        Me.GBox01.Controls.Add(Me.LblTresc)
        Me.GBox01.Controls.Add(Me.TxtTresc)
        Me.GBox01.Controls.Add(Me.LblRejestr)
        Me.GBox01.Controls.Add(Me.CboRejestr)
        Me.GBox01.Controls.Add(Me.LblTerminPlatnosci)
        Me.GBox01.Controls.Add(Me.DtTerminPlatnosci)
        Me.GBox01.Controls.Add(Me.LblDataZdarzenia)
        Me.GBox01.Controls.Add(Me.DtDataZdarzenia)
        Me.GBox01.Controls.Add(Me.LblDataDokumentu)
        Me.GBox01.Controls.Add(Me.DtDataDokumentu)
        Me.GBox01.Controls.Add(Me.LblNrDokumentu)
        Me.GBox01.Controls.Add(Me.TxtNrDok)
        Me.GBox01.Controls.Add(Me.LblOkres)
        Me.GBox01.Controls.Add(Me.CboOkres)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Margin = New System.Windows.Forms.Padding(2)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Padding = New System.Windows.Forms.Padding(2)
        Me.GBox01.Size = New System.Drawing.Size(783, 135)
        Me.GBox01.TabIndex = 100
        Me.GBox01.TabStop = False
        '
        'TxtNrKsef
        '
        Me.TxtNrKsef.Location = New System.Drawing.Point(550, 34)
        Me.TxtNrKsef.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtNrKsef.MaxLength = 50
        Me.TxtNrKsef.Name = "TxtNrKsef"
        Me.TxtNrKsef.Size = New System.Drawing.Size(220, 22)
        Me.TxtNrKsef.TabIndex = 16
        Me.TxtNrKsef.TabStop = False
        Me.TxtNrKsef.Tag = ""
        '
        'LblTresc
        '
        Me.LblTresc.AutoSize = True
        Me.LblTresc.Location = New System.Drawing.Point(328, 70)
        Me.LblTresc.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(42, 16)
        Me.LblTresc.TabIndex = 15
        Me.LblTresc.Text = "Treść"
        '
        'TxtTresc
        '
        Me.TxtTresc.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTresc.Location = New System.Drawing.Point(331, 93)
        Me.TxtTresc.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtTresc.MaxLength = 150
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(439, 22)
        Me.TxtTresc.TabIndex = 6
        '
        'LblRejestr
        '
        Me.LblRejestr.AutoSize = True
        Me.LblRejestr.Location = New System.Drawing.Point(115, 12)
        Me.LblRejestr.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblRejestr.Name = "LblRejestr"
        Me.LblRejestr.Size = New System.Drawing.Size(50, 16)
        Me.LblRejestr.TabIndex = 13
        Me.LblRejestr.Text = "Rejestr"
        '
        'CboRejestr
        '
        Me.CboRejestr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestr.Location = New System.Drawing.Point(118, 34)
        Me.CboRejestr.Margin = New System.Windows.Forms.Padding(2)
        Me.CboRejestr.Name = "CboRejestr"
        Me.CboRejestr.Size = New System.Drawing.Size(209, 24)
        Me.CboRejestr.TabIndex = 1
        '
        'LblTerminPlatnosci
        '
        Me.LblTerminPlatnosci.AutoSize = True
        Me.LblTerminPlatnosci.Location = New System.Drawing.Point(223, 70)
        Me.LblTerminPlatnosci.Margin = New System.Windows.Forms.Padding(0)
        Me.LblTerminPlatnosci.Name = "LblTerminPlatnosci"
        Me.LblTerminPlatnosci.Size = New System.Drawing.Size(103, 16)
        Me.LblTerminPlatnosci.TabIndex = 11
        Me.LblTerminPlatnosci.Text = "Term. pł. / zapł."
        '
        'DtTerminPlatnosci
        '
        Me.DtTerminPlatnosci.CustomFormat = "yyyy-MM-dd"
        Me.DtTerminPlatnosci.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTerminPlatnosci.Location = New System.Drawing.Point(224, 93)
        Me.DtTerminPlatnosci.Margin = New System.Windows.Forms.Padding(2)
        Me.DtTerminPlatnosci.Name = "DtTerminPlatnosci"
        Me.DtTerminPlatnosci.Size = New System.Drawing.Size(103, 22)
        Me.DtTerminPlatnosci.TabIndex = 5
        Me.DtTerminPlatnosci.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataZdarzenia
        '
        Me.LblDataZdarzenia.AutoSize = True
        Me.LblDataZdarzenia.Location = New System.Drawing.Point(115, 70)
        Me.LblDataZdarzenia.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblDataZdarzenia.Name = "LblDataZdarzenia"
        Me.LblDataZdarzenia.Size = New System.Drawing.Size(74, 16)
        Me.LblDataZdarzenia.TabIndex = 9
        Me.LblDataZdarzenia.Text = "Data zdarz."
        '
        'DtDataZdarzenia
        '
        Me.DtDataZdarzenia.CustomFormat = "yyyy-MM-dd"
        Me.DtDataZdarzenia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataZdarzenia.Location = New System.Drawing.Point(118, 93)
        Me.DtDataZdarzenia.Margin = New System.Windows.Forms.Padding(2)
        Me.DtDataZdarzenia.Name = "DtDataZdarzenia"
        Me.DtDataZdarzenia.Size = New System.Drawing.Size(102, 22)
        Me.DtDataZdarzenia.TabIndex = 4
        Me.DtDataZdarzenia.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDokumentu
        '
        Me.LblDataDokumentu.AutoSize = True
        Me.LblDataDokumentu.Location = New System.Drawing.Point(11, 70)
        Me.LblDataDokumentu.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblDataDokumentu.Name = "LblDataDokumentu"
        Me.LblDataDokumentu.Size = New System.Drawing.Size(65, 16)
        Me.LblDataDokumentu.TabIndex = 7
        Me.LblDataDokumentu.Text = "Data dok."
        '
        'DtDataDokumentu
        '
        Me.DtDataDokumentu.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDokumentu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDokumentu.Location = New System.Drawing.Point(11, 93)
        Me.DtDataDokumentu.Margin = New System.Windows.Forms.Padding(2)
        Me.DtDataDokumentu.Name = "DtDataDokumentu"
        Me.DtDataDokumentu.Size = New System.Drawing.Size(103, 22)
        Me.DtDataDokumentu.TabIndex = 3
        Me.DtDataDokumentu.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblNrDokumentu
        '
        Me.LblNrDokumentu.AutoSize = True
        Me.LblNrDokumentu.Location = New System.Drawing.Point(328, 12)
        Me.LblNrDokumentu.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblNrDokumentu.Name = "LblNrDokumentu"
        Me.LblNrDokumentu.Size = New System.Drawing.Size(90, 16)
        Me.LblNrDokumentu.TabIndex = 5
        Me.LblNrDokumentu.Text = "Nr dokumentu"
        '
        'TxtNrDok
        '
        Me.TxtNrDok.Location = New System.Drawing.Point(331, 34)
        Me.TxtNrDok.Margin = New System.Windows.Forms.Padding(2)
        Me.TxtNrDok.MaxLength = 50
        Me.TxtNrDok.Name = "TxtNrDok"
        Me.TxtNrDok.Size = New System.Drawing.Size(215, 22)
        Me.TxtNrDok.TabIndex = 2
        Me.TxtNrDok.Tag = "DEFAULT"
        '
        'LblOkres
        '
        Me.LblOkres.AutoSize = True
        Me.LblOkres.Location = New System.Drawing.Point(11, 12)
        Me.LblOkres.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(43, 16)
        Me.LblOkres.TabIndex = 1
        Me.LblOkres.Text = "Okres"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(11, 34)
        Me.CboOkres.Margin = New System.Windows.Forms.Padding(2)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(103, 24)
        Me.CboOkres.TabIndex = 0
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.Add(Me.BtWzorzecKosztow)
        Me.GBoxPozycje.Controls.Add(Me.BtVatNewPozycja)
        Me.GBoxPozycje.Controls.Add(Me.BtSaveAsWzorzec)
        Me.GBoxPozycje.Controls.Add(Me.BtWzorzec)
        Me.GBoxPozycje.Controls.Add(Me.CtlSumaZapisow)
        Me.GBoxPozycje.Controls.Add(Me.BtDelete)
        Me.GBoxPozycje.Controls.Add(Me.CtlZapis)
        Me.GBoxPozycje.Controls.Add(Me.BtNew)
        Me.GBoxPozycje.Controls.Add(Me.ListVPozycje)
        Me.GBoxPozycje.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxPozycje.Location = New System.Drawing.Point(0, 135)
        Me.GBoxPozycje.Margin = New System.Windows.Forms.Padding(2)
        Me.GBoxPozycje.Name = "GBoxPozycje"
        Me.GBoxPozycje.Padding = New System.Windows.Forms.Padding(2)
        Me.GBoxPozycje.Size = New System.Drawing.Size(783, 384)
        Me.GBoxPozycje.TabIndex = 101
        Me.GBoxPozycje.TabStop = False
        Me.GBoxPozycje.Text = "Pozycje"
        '
        'BtWzorzecKosztow
        '
        Me.BtWzorzecKosztow.Location = New System.Drawing.Point(490, 338)
        Me.BtWzorzecKosztow.Margin = New System.Windows.Forms.Padding(2)
        Me.BtWzorzecKosztow.Name = "BtWzorzecKosztow"
        Me.BtWzorzecKosztow.Size = New System.Drawing.Size(130, 34)
        Me.BtWzorzecKosztow.TabIndex = 12
        Me.BtWzorzecKosztow.Text = "Koszty wg wzorca"
        '
        'BtVatNewPozycja
        '
        Me.BtVatNewPozycja.Location = New System.Drawing.Point(10, 339)
        Me.BtVatNewPozycja.Margin = New System.Windows.Forms.Padding(2)
        Me.BtVatNewPozycja.Name = "BtVatNewPozycja"
        Me.BtVatNewPozycja.Size = New System.Drawing.Size(230, 33)
        Me.BtVatNewPozycja.TabIndex = 22
        Me.BtVatNewPozycja.Text = "Dodaj poz. na podst. rej. &vat"
        Me.BtVatNewPozycja.Visible = False
        '
        'BtSaveAsWzorzec
        '
        Me.BtSaveAsWzorzec.Location = New System.Drawing.Point(624, 338)
        Me.BtSaveAsWzorzec.Margin = New System.Windows.Forms.Padding(2)
        Me.BtSaveAsWzorzec.Name = "BtSaveAsWzorzec"
        Me.BtSaveAsWzorzec.Size = New System.Drawing.Size(146, 34)
        Me.BtSaveAsWzorzec.TabIndex = 11
        Me.BtSaveAsWzorzec.Text = "Zapisz do wzorców"
        '
        'BtWzorzec
        '
        Me.BtWzorzec.Location = New System.Drawing.Point(374, 338)
        Me.BtWzorzec.Margin = New System.Windows.Forms.Padding(2)
        Me.BtWzorzec.Name = "BtWzorzec"
        Me.BtWzorzec.Size = New System.Drawing.Size(112, 34)
        Me.BtWzorzec.TabIndex = 10
        Me.BtWzorzec.Text = "Użyj wzorca"
        '
        'CtlSumaZapisow
        '
        Me.CtlSumaZapisow.AktKonto = Nothing
        Me.CtlSumaZapisow.DokumentKsiegowy = Nothing
        Me.CtlSumaZapisow.Location = New System.Drawing.Point(248, 295)
        Me.CtlSumaZapisow.Margin = New System.Windows.Forms.Padding(2)
        Me.CtlSumaZapisow.Name = "CtlSumaZapisow"
        Me.CtlSumaZapisow.Size = New System.Drawing.Size(533, 27)
        Me.CtlSumaZapisow.TabIndex = 9
        '
        'BtDelete
        '
        Me.BtDelete.Location = New System.Drawing.Point(128, 295)
        Me.BtDelete.Margin = New System.Windows.Forms.Padding(2)
        Me.BtDelete.Name = "BtDelete"
        Me.BtDelete.Size = New System.Drawing.Size(112, 34)
        Me.BtDelete.TabIndex = 9
        Me.BtDelete.Text = "&Usuń"
        '
        'CtlZapis
        '
        Me.CtlZapis.BackColor = System.Drawing.SystemColors.Window
        Me.CtlZapis.Item = Nothing
        Me.CtlZapis.Location = New System.Drawing.Point(51, 49)
        Me.CtlZapis.Margin = New System.Windows.Forms.Padding(2)
        Me.CtlZapis.Name = "CtlZapis"
        Me.CtlZapis.Size = New System.Drawing.Size(542, 22)
        Me.CtlZapis.TabIndex = 2
        Me.CtlZapis.WidthCboKonto = 100
        Me.CtlZapis.WidthCboOpis = 240
        Me.CtlZapis.WidthTxtKwotaMa = 100
        Me.CtlZapis.WidthTxtKwotaWn = 100
        '
        'BtNew
        '
        Me.BtNew.Location = New System.Drawing.Point(10, 295)
        Me.BtNew.Margin = New System.Windows.Forms.Padding(2)
        Me.BtNew.Name = "BtNew"
        Me.BtNew.Size = New System.Drawing.Size(112, 34)
        Me.BtNew.TabIndex = 8
        Me.BtNew.Text = "&Dodaj"
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVPozycjeLp, Me.CHListVPozycjeOpis, Me.CHListVPozycjeKonto, Me.CHListVPozycjeKwotaWn, Me.CHListVPozycjeKwotaMa, Me.CHListVPozycjeCecha})
        Me.ListVPozycje.ContextMenu = Me.CtxMnuRozach
        Me.ListVPozycje.FullRowSelect = True
        Me.ListVPozycje.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListVPozycje.HideSelection = False
        Me.ListVPozycje.Location = New System.Drawing.Point(11, 22)
        Me.ListVPozycje.Margin = New System.Windows.Forms.Padding(2)
        Me.ListVPozycje.MultiSelect = False
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(759, 269)
        Me.ListVPozycje.StateImageList = Me.ILstListVPozycje
        Me.ListVPozycje.TabIndex = 7
        Me.ListVPozycje.UseCompatibleStateImageBehavior = False
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'CHListVPozycjeLp
        '
        Me.CHListVPozycjeLp.Text = "Lp"
        Me.CHListVPozycjeLp.Width = 40
        '
        'CHListVPozycjeOpis
        '
        Me.CHListVPozycjeOpis.Text = "Opis"
        Me.CHListVPozycjeOpis.Width = 240
        '
        'CHListVPozycjeKonto
        '
        Me.CHListVPozycjeKonto.Text = "Nr konta"
        Me.CHListVPozycjeKonto.Width = 100
        '
        'CHListVPozycjeKwotaWn
        '
        Me.CHListVPozycjeKwotaWn.Text = "Kwota WN"
        Me.CHListVPozycjeKwotaWn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeKwotaWn.Width = 100
        '
        'CHListVPozycjeKwotaMa
        '
        Me.CHListVPozycjeKwotaMa.Text = "Kwota MA"
        Me.CHListVPozycjeKwotaMa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHListVPozycjeKwotaMa.Width = 100
        '
        'CHListVPozycjeCecha
        '
        Me.CHListVPozycjeCecha.Text = "Cecha (F2)"
        Me.CHListVPozycjeCecha.Width = 140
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
        'ILstListVPozycje
        '
        Me.ILstListVPozycje.ImageStream = CType(resources.GetObject("ILstListVPozycje.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILstListVPozycje.TransparentColor = System.Drawing.Color.Transparent
        Me.ILstListVPozycje.Images.SetKeyName(0, "")
        Me.ILstListVPozycje.Images.SetKeyName(1, "")
        '
        'GBoxVat
        '
        Me.GBoxVat.Controls.Add(Me.Label2)
        Me.GBoxVat.Controls.Add(Me.Label1)
        Me.GBoxVat.Controls.Add(Me.TxtVatVatDoOdliczenia)
        Me.GBoxVat.Controls.Add(Me.TxtVatNettoDoOdliczenia)
        Me.GBoxVat.Controls.Add(Me.BtVatAddDelete)
        Me.GBoxVat.Controls.Add(Me.TxtVatBrutto)
        Me.GBoxVat.Controls.Add(Me.LblBrutto)
        Me.GBoxVat.Controls.Add(Me.TxtVatVat)
        Me.GBoxVat.Controls.Add(Me.LblVat)
        Me.GBoxVat.Controls.Add(Me.TxtVatNetto)
        Me.GBoxVat.Controls.Add(Me.LblNetto)
        Me.GBoxVat.Controls.Add(Me.BtVatOpen)
        Me.GBoxVat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxVat.Location = New System.Drawing.Point(0, 519)
        Me.GBoxVat.Margin = New System.Windows.Forms.Padding(2)
        Me.GBoxVat.Name = "GBoxVat"
        Me.GBoxVat.Padding = New System.Windows.Forms.Padding(2)
        Me.GBoxVat.Size = New System.Drawing.Size(783, 87)
        Me.GBoxVat.TabIndex = 102
        Me.GBoxVat.TabStop = False
        Me.GBoxVat.Text = "Vat"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(487, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 16)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Vat do odl."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(380, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 16)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Netto + NPO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVatVatDoOdliczenia
        '
        Me.TxtVatVatDoOdliczenia.BackColor = System.Drawing.SystemColors.Window
        Me.TxtVatVatDoOdliczenia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtVatVatDoOdliczenia.Location = New System.Drawing.Point(472, 42)
        Me.TxtVatVatDoOdliczenia.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TxtVatVatDoOdliczenia.Name = "TxtVatVatDoOdliczenia"
        Me.TxtVatVatDoOdliczenia.Size = New System.Drawing.Size(91, 23)
        Me.TxtVatVatDoOdliczenia.TabIndex = 21
        Me.TxtVatVatDoOdliczenia.Text = "0,00"
        Me.TxtVatVatDoOdliczenia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVatNettoDoOdliczenia
        '
        Me.TxtVatNettoDoOdliczenia.BackColor = System.Drawing.SystemColors.Window
        Me.TxtVatNettoDoOdliczenia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtVatNettoDoOdliczenia.Location = New System.Drawing.Point(360, 42)
        Me.TxtVatNettoDoOdliczenia.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TxtVatNettoDoOdliczenia.Name = "TxtVatNettoDoOdliczenia"
        Me.TxtVatNettoDoOdliczenia.Size = New System.Drawing.Size(108, 23)
        Me.TxtVatNettoDoOdliczenia.TabIndex = 19
        Me.TxtVatNettoDoOdliczenia.Text = "0,00"
        Me.TxtVatNettoDoOdliczenia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtVatAddDelete
        '
        Me.BtVatAddDelete.Location = New System.Drawing.Point(10, 36)
        Me.BtVatAddDelete.Margin = New System.Windows.Forms.Padding(2)
        Me.BtVatAddDelete.Name = "BtVatAddDelete"
        Me.BtVatAddDelete.Size = New System.Drawing.Size(112, 34)
        Me.BtVatAddDelete.TabIndex = 17
        Me.BtVatAddDelete.Text = "&Dodaj"
        '
        'TxtVatBrutto
        '
        Me.TxtVatBrutto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtVatBrutto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtVatBrutto.Location = New System.Drawing.Point(662, 42)
        Me.TxtVatBrutto.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TxtVatBrutto.Name = "TxtVatBrutto"
        Me.TxtVatBrutto.Size = New System.Drawing.Size(108, 23)
        Me.TxtVatBrutto.TabIndex = 16
        Me.TxtVatBrutto.Text = "0,00"
        Me.TxtVatBrutto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblBrutto
        '
        Me.LblBrutto.AutoSize = True
        Me.LblBrutto.Location = New System.Drawing.Point(720, 20)
        Me.LblBrutto.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblBrutto.Name = "LblBrutto"
        Me.LblBrutto.Size = New System.Drawing.Size(44, 16)
        Me.LblBrutto.TabIndex = 15
        Me.LblBrutto.Text = "Brutto:"
        Me.LblBrutto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVatVat
        '
        Me.TxtVatVat.BackColor = System.Drawing.SystemColors.Window
        Me.TxtVatVat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtVatVat.Location = New System.Drawing.Point(567, 42)
        Me.TxtVatVat.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TxtVatVat.Name = "TxtVatVat"
        Me.TxtVatVat.Size = New System.Drawing.Size(91, 23)
        Me.TxtVatVat.TabIndex = 14
        Me.TxtVatVat.Text = "0,00"
        Me.TxtVatVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVat
        '
        Me.LblVat.AutoSize = True
        Me.LblVat.Location = New System.Drawing.Point(625, 20)
        Me.LblVat.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblVat.Name = "LblVat"
        Me.LblVat.Size = New System.Drawing.Size(30, 16)
        Me.LblVat.TabIndex = 13
        Me.LblVat.Text = "Vat:"
        Me.LblVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVatNetto
        '
        Me.TxtVatNetto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtVatNetto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtVatNetto.Location = New System.Drawing.Point(248, 42)
        Me.TxtVatNetto.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.TxtVatNetto.Name = "TxtVatNetto"
        Me.TxtVatNetto.Size = New System.Drawing.Size(108, 23)
        Me.TxtVatNetto.TabIndex = 12
        Me.TxtVatNetto.Text = "0,00"
        Me.TxtVatNetto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNetto
        '
        Me.LblNetto.AutoSize = True
        Me.LblNetto.Location = New System.Drawing.Point(310, 22)
        Me.LblNetto.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblNetto.Name = "LblNetto"
        Me.LblNetto.Size = New System.Drawing.Size(42, 16)
        Me.LblNetto.TabIndex = 11
        Me.LblNetto.Text = "Netto:"
        Me.LblNetto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtVatOpen
        '
        Me.BtVatOpen.Location = New System.Drawing.Point(128, 36)
        Me.BtVatOpen.Margin = New System.Windows.Forms.Padding(2)
        Me.BtVatOpen.Name = "BtVatOpen"
        Me.BtVatOpen.Size = New System.Drawing.Size(112, 34)
        Me.BtVatOpen.TabIndex = 10
        Me.BtVatOpen.Text = "&Edycja"
        '
        'ChkKsef
        '
        Me.ChkKsef.AutoSize = True
        Me.ChkKsef.Location = New System.Drawing.Point(550, 10)
        Me.ChkKsef.Name = "ChkKsef"
        Me.ChkKsef.Size = New System.Drawing.Size(72, 20)
        Me.ChkKsef.TabIndex = 17
        Me.ChkKsef.TabStop = False
        Me.ChkKsef.Text = "Nr Ksef"
        Me.ChkKsef.UseVisualStyleBackColor = True
        '
        'frmDokumentKsiegowy
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(783, 643)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmDokumentKsiegowy"
        Me.Text = "Dokument księgowy"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.GBoxPozycje.ResumeLayout(False)
        Me.GBoxVat.ResumeLayout(False)
        Me.GBoxVat.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
