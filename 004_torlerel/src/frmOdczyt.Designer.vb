<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmOdczyt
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
    'Aby ją zmodyfikować, użyj Projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOdczyt))
        Me.CtxMnuStripListVPozycje = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripListVPozycjeNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripListVPozycjeOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripListVPozycjeSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuStripListVPozycjeDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImgListVPozycje = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxParametry = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtDataOdczytu = New System.Windows.Forms.DateTimePicker()
        Me.GBoxNazwa = New System.Windows.Forms.GroupBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.GBoxTypyMiernikow = New System.Windows.Forms.GroupBox()
        Me.ListVTypyMiernikow = New System.Windows.Forms.ListView()
        Me.CHTypyMiernikowSymbol = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHTypyMiernikowNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListVPozycje = New System.Windows.Forms.ListView()
        Me.CHLokal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHPlatnik = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHMiernik = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHStanPop = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHStanAkt = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHIlosc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PnlToolStrip = New System.Windows.Forms.Panel()
        Me.ToolStripListVPozycje = New System.Windows.Forms.ToolStrip()
        Me.ToolStripListVPozycjeBtNew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripListVPozycjeOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripListVPozycjeSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripListVPozycjeDelete = New System.Windows.Forms.ToolStripButton()
        Me.CtxMnuStripTypyMiernikow = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripTypyMiernikowNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripTypyMiernikowSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuStripTypyMiernikowDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImgListVTypyMiernikow = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.CtxMnuStripListVPozycje.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxParametry.SuspendLayout()
        Me.GBoxNazwa.SuspendLayout()
        Me.GBoxTypyMiernikow.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlToolStrip.SuspendLayout()
        Me.ToolStripListVPozycje.SuspendLayout()
        Me.CtxMnuStripTypyMiernikow.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(1062, 629)
        '
        'CtxMnuStripListVPozycje
        '
        Me.CtxMnuStripListVPozycje.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripListVPozycjeNew, Me.CtxMnuStripListVPozycjeOpen, Me.CtxMnuStripListVPozycjeSep01, Me.CtxMnuStripListVPozycjeDelete})
        Me.CtxMnuStripListVPozycje.Name = "CtxMnuStripListV"
        Me.CtxMnuStripListVPozycje.Size = New System.Drawing.Size(135, 76)
        '
        'CtxMnuStripListVPozycjeNew
        '
        Me.CtxMnuStripListVPozycjeNew.Image = My.Resources.Resources._New
        Me.CtxMnuStripListVPozycjeNew.Name = "CtxMnuStripListVPozycjeNew"
        Me.CtxMnuStripListVPozycjeNew.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuStripListVPozycjeNew.Tag = "NEWLOKAL"
        Me.CtxMnuStripListVPozycjeNew.Text = "Dodaj "
        '
        'CtxMnuStripListVPozycjeOpen
        '
        Me.CtxMnuStripListVPozycjeOpen.Image = My.Resources.Resources.Open
        Me.CtxMnuStripListVPozycjeOpen.Name = "CtxMnuStripListVPozycjeOpen"
        Me.CtxMnuStripListVPozycjeOpen.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuStripListVPozycjeOpen.Tag = "OPENPOZYCJA"
        Me.CtxMnuStripListVPozycjeOpen.Text = "Edycja"
        '
        'CtxMnuStripListVPozycjeSep01
        '
        Me.CtxMnuStripListVPozycjeSep01.Name = "CtxMnuStripListVPozycjeSep01"
        Me.CtxMnuStripListVPozycjeSep01.Size = New System.Drawing.Size(131, 6)
        '
        'CtxMnuStripListVPozycjeDelete
        '
        Me.CtxMnuStripListVPozycjeDelete.Image = My.Resources.Resources.Delete
        Me.CtxMnuStripListVPozycjeDelete.Name = "CtxMnuStripListVPozycjeDelete"
        Me.CtxMnuStripListVPozycjeDelete.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuStripListVPozycjeDelete.Tag = "DELETEPOZYCJE"
        Me.CtxMnuStripListVPozycjeDelete.Text = "Usuń"
        '
        'ImgListVPozycje
        '
        Me.ImgListVPozycje.ImageStream = CType(resources.GetObject("ImgListVPozycje.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListVPozycje.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListVPozycje.Images.SetKeyName(0, "Ok.ico")
        Me.ImgListVPozycje.Images.SetKeyName(1, "Help.ico")
        Me.ImgListVPozycje.Images.SetKeyName(2, "ExecuteSql.ico")
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxParametry)
        Me.PnlTop.Controls.Add(Me.GBoxNazwa)
        Me.PnlTop.Controls.Add(Me.GBoxTypyMiernikow)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(1062, 178)
        Me.PnlTop.TabIndex = 1
        '
        'GBoxParametry
        '
        Me.GBoxParametry.Controls.Add(Me.Label4)
        Me.GBoxParametry.Controls.Add(Me.DtDataDo)
        Me.GBoxParametry.Controls.Add(Me.Label3)
        Me.GBoxParametry.Controls.Add(Me.DtDataOd)
        Me.GBoxParametry.Controls.Add(Me.Label1)
        Me.GBoxParametry.Controls.Add(Me.DtDataOdczytu)
        Me.GBoxParametry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxParametry.Location = New System.Drawing.Point(0, 75)
        Me.GBoxParametry.Name = "GBoxParametry"
        Me.GBoxParametry.Size = New System.Drawing.Size(529, 103)
        Me.GBoxParametry.TabIndex = 3
        Me.GBoxParametry.TabStop = False
        Me.GBoxParametry.Text = "Parametry planowanego rozliczenia"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(244, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 17)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Do dnia"
        '
        'DtDataDo
        '
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDo.Location = New System.Drawing.Point(244, 54)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(107, 22)
        Me.DtDataDo.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(131, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Od dnia"
        '
        'DtDataOd
        '
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOd.Location = New System.Drawing.Point(131, 54)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(107, 22)
        Me.DtDataOd.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Data odczytu"
        '
        'DtDataOdczytu
        '
        Me.DtDataOdczytu.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOdczytu.Location = New System.Drawing.Point(18, 54)
        Me.DtDataOdczytu.Name = "DtDataOdczytu"
        Me.DtDataOdczytu.Size = New System.Drawing.Size(107, 22)
        Me.DtDataOdczytu.TabIndex = 8
        '
        'GBoxNazwa
        '
        Me.GBoxNazwa.Controls.Add(Me.TxtNazwa)
        Me.GBoxNazwa.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxNazwa.Location = New System.Drawing.Point(0, 0)
        Me.GBoxNazwa.Name = "GBoxNazwa"
        Me.GBoxNazwa.Size = New System.Drawing.Size(529, 75)
        Me.GBoxNazwa.TabIndex = 2
        Me.GBoxNazwa.TabStop = False
        Me.GBoxNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(18, 30)
        Me.TxtNazwa.MaxLength = 250
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(494, 22)
        Me.TxtNazwa.TabIndex = 2
        '
        'GBoxTypyMiernikow
        '
        Me.GBoxTypyMiernikow.Controls.Add(Me.ListVTypyMiernikow)
        Me.GBoxTypyMiernikow.Dock = System.Windows.Forms.DockStyle.Right
        Me.GBoxTypyMiernikow.Location = New System.Drawing.Point(529, 0)
        Me.GBoxTypyMiernikow.Name = "GBoxTypyMiernikow"
        Me.GBoxTypyMiernikow.Size = New System.Drawing.Size(533, 178)
        Me.GBoxTypyMiernikow.TabIndex = 1
        Me.GBoxTypyMiernikow.TabStop = False
        Me.GBoxTypyMiernikow.Text = "Rodzaje mierników"
        '
        'ListVTypyMiernikow
        '
        Me.ListVTypyMiernikow.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHTypyMiernikowSymbol, Me.CHTypyMiernikowNazwa})
        Me.ListVTypyMiernikow.ContextMenuStrip = Me.CtxMnuStripTypyMiernikow
        Me.ListVTypyMiernikow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVTypyMiernikow.FullRowSelect = True
        Me.ListVTypyMiernikow.Location = New System.Drawing.Point(3, 18)
        Me.ListVTypyMiernikow.MultiSelect = False
        Me.ListVTypyMiernikow.Name = "ListVTypyMiernikow"
        Me.ListVTypyMiernikow.Size = New System.Drawing.Size(527, 157)
        Me.ListVTypyMiernikow.SmallImageList = Me.ImgListVTypyMiernikow
        Me.ListVTypyMiernikow.TabIndex = 0
        Me.ListVTypyMiernikow.UseCompatibleStateImageBehavior = False
        Me.ListVTypyMiernikow.View = System.Windows.Forms.View.Details
        '
        'CHTypyMiernikowSymbol
        '
        Me.CHTypyMiernikowSymbol.Text = "Symbol"
        Me.CHTypyMiernikowSymbol.Width = 80
        '
        'CHTypyMiernikowNazwa
        '
        Me.CHTypyMiernikowNazwa.Text = "Nazwa"
        Me.CHTypyMiernikowNazwa.Width = 300
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.PnlListV)
        Me.PnlFill.Controls.Add(Me.PnlToolStrip)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 178)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(1062, 451)
        Me.PnlFill.TabIndex = 2
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListVPozycje)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(0, 27)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(1062, 424)
        Me.PnlListV.TabIndex = 4
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHLokal, Me.CHPlatnik, Me.CHMiernik, Me.CHStanPop, Me.CHStanAkt, Me.CHIlosc})
        Me.ListVPozycje.ContextMenuStrip = Me.CtxMnuStripListVPozycje
        Me.ListVPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVPozycje.FullRowSelect = True
        Me.ListVPozycje.HideSelection = False
        Me.ListVPozycje.Location = New System.Drawing.Point(0, 0)
        Me.ListVPozycje.MultiSelect = False
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(1062, 424)
        Me.ListVPozycje.SmallImageList = Me.ImgListVPozycje
        Me.ListVPozycje.TabIndex = 1
        Me.ListVPozycje.Tag = "DEFAULT"
        Me.ListVPozycje.UseCompatibleStateImageBehavior = False
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'CHLokal
        '
        Me.CHLokal.Text = "Lokal"
        Me.CHLokal.Width = 300
        '
        'CHPlatnik
        '
        Me.CHPlatnik.Text = "Płatnik"
        Me.CHPlatnik.Width = 200
        '
        'CHMiernik
        '
        Me.CHMiernik.Text = "Miernik"
        Me.CHMiernik.Width = 150
        '
        'CHStanPop
        '
        Me.CHStanPop.Text = "Stan pop."
        Me.CHStanPop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHStanPop.Width = 100
        '
        'CHStanAkt
        '
        Me.CHStanAkt.Text = "Stan akt."
        Me.CHStanAkt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHStanAkt.Width = 100
        '
        'CHIlosc
        '
        Me.CHIlosc.Text = "Ilość"
        Me.CHIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHIlosc.Width = 80
        '
        'PnlToolStrip
        '
        Me.PnlToolStrip.Controls.Add(Me.ToolStripListVPozycje)
        Me.PnlToolStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.PnlToolStrip.Name = "PnlToolStrip"
        Me.PnlToolStrip.Size = New System.Drawing.Size(1062, 27)
        Me.PnlToolStrip.TabIndex = 3
        '
        'ToolStripListVPozycje
        '
        Me.ToolStripListVPozycje.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStripListVPozycje.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripListVPozycjeBtNew, Me.ToolStripListVPozycjeOpen, Me.ToolStripListVPozycjeSep01, Me.ToolStripListVPozycjeDelete})
        Me.ToolStripListVPozycje.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripListVPozycje.Name = "ToolStripListVPozycje"
        Me.ToolStripListVPozycje.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripListVPozycje.Size = New System.Drawing.Size(1062, 27)
        Me.ToolStripListVPozycje.Stretch = True
        Me.ToolStripListVPozycje.TabIndex = 5
        Me.ToolStripListVPozycje.Text = "ToolStrip1"
        '
        'ToolStripListVPozycjeBtNew
        '
        Me.ToolStripListVPozycjeBtNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripListVPozycjeBtNew.Image = My.Resources.Resources._New
        Me.ToolStripListVPozycjeBtNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripListVPozycjeBtNew.Name = "ToolStripListVPozycjeBtNew"
        Me.ToolStripListVPozycjeBtNew.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripListVPozycjeBtNew.Tag = "NEWLOKAL"
        Me.ToolStripListVPozycjeBtNew.ToolTipText = "Dodaj"
        '
        'ToolStripListVPozycjeOpen
        '
        Me.ToolStripListVPozycjeOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripListVPozycjeOpen.Image = My.Resources.Resources.Open
        Me.ToolStripListVPozycjeOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripListVPozycjeOpen.Name = "ToolStripListVPozycjeOpen"
        Me.ToolStripListVPozycjeOpen.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripListVPozycjeOpen.Tag = "OPENPOZYCJA"
        Me.ToolStripListVPozycjeOpen.ToolTipText = "Edycja"
        '
        'ToolStripListVPozycjeSep01
        '
        Me.ToolStripListVPozycjeSep01.Name = "ToolStripListVPozycjeSep01"
        Me.ToolStripListVPozycjeSep01.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripListVPozycjeDelete
        '
        Me.ToolStripListVPozycjeDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripListVPozycjeDelete.Image = My.Resources.Resources.[Delete]
        Me.ToolStripListVPozycjeDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripListVPozycjeDelete.Name = "ToolStripListVPozycjeDelete"
        Me.ToolStripListVPozycjeDelete.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripListVPozycjeDelete.Tag = "DELETEPOZYCJE"
        Me.ToolStripListVPozycjeDelete.Text = "ToolStripButton1"
        Me.ToolStripListVPozycjeDelete.ToolTipText = "Usuń odczyty lokalu / płatnika"
        '
        'CtxMnuStripTypyMiernikow
        '
        Me.CtxMnuStripTypyMiernikow.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripTypyMiernikowNew, Me.CtxMnuStripTypyMiernikowSep01, Me.CtxMnuStripTypyMiernikowDelete})
        Me.CtxMnuStripTypyMiernikow.Name = "CtxMnuStripListV"
        Me.CtxMnuStripTypyMiernikow.Size = New System.Drawing.Size(135, 54)
        '
        'CtxMnuStripTypyMiernikowNew
        '
        Me.CtxMnuStripTypyMiernikowNew.Image = My.Resources.Resources._New
        Me.CtxMnuStripTypyMiernikowNew.Name = "CtxMnuStripTypyMiernikowNew"
        Me.CtxMnuStripTypyMiernikowNew.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuStripTypyMiernikowNew.Tag = "NEWTYPMIERNIKA"
        Me.CtxMnuStripTypyMiernikowNew.Text = "Dodaj "
        '
        'CtxMnuStripTypyMiernikowSep01
        '
        Me.CtxMnuStripTypyMiernikowSep01.Name = "CtxMnuStripTypyMiernikowSep01"
        Me.CtxMnuStripTypyMiernikowSep01.Size = New System.Drawing.Size(131, 6)
        '
        'CtxMnuStripTypyMiernikowDelete
        '
        Me.CtxMnuStripTypyMiernikowDelete.Image = My.Resources.Resources.Delete
        Me.CtxMnuStripTypyMiernikowDelete.Name = "CtxMnuStripTypyMiernikowDelete"
        Me.CtxMnuStripTypyMiernikowDelete.Size = New System.Drawing.Size(134, 22)
        Me.CtxMnuStripTypyMiernikowDelete.Tag = "DELETETYPMIERNIKA"
        Me.CtxMnuStripTypyMiernikowDelete.Text = "Usuń"
        '
        'ImgListVTypyMiernikow
        '
        Me.ImgListVTypyMiernikow.ImageStream = CType(resources.GetObject("ImgListVTypyMiernikow.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListVTypyMiernikow.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListVTypyMiernikow.Images.SetKeyName(0, "GASPUMP.ICO")
        '
        'frmOdczyt
        '
        Me.ClientSize = New System.Drawing.Size(1062, 666)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOdczyt"
        Me.Text = "Notatnik odczytów"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.CtxMnuStripListVPozycje.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxParametry.ResumeLayout(False)
        Me.GBoxParametry.PerformLayout()
        Me.GBoxNazwa.ResumeLayout(False)
        Me.GBoxNazwa.PerformLayout()
        Me.GBoxTypyMiernikow.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlToolStrip.ResumeLayout(False)
        Me.PnlToolStrip.PerformLayout()
        Me.ToolStripListVPozycje.ResumeLayout(False)
        Me.ToolStripListVPozycje.PerformLayout()
        Me.CtxMnuStripTypyMiernikow.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CtxMnuStripListVPozycje As ContextMenuStrip
    Friend WithEvents CtxMnuStripListVPozycjeNew As ToolStripMenuItem
    Friend WithEvents CtxMnuStripListVPozycjeOpen As ToolStripMenuItem
    Friend WithEvents CtxMnuStripListVPozycjeSep01 As ToolStripSeparator
    Friend WithEvents CtxMnuStripListVPozycjeDelete As ToolStripMenuItem
    Friend WithEvents ImgListVPozycje As ImageList
    Friend WithEvents PnlTop As Panel
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents PnlFill As Panel
    Friend WithEvents PnlListV As Panel
    Friend WithEvents ListVPozycje As ListView
    Friend WithEvents CHLokal As ColumnHeader
    Friend WithEvents CHPlatnik As ColumnHeader
    Friend WithEvents CHMiernik As ColumnHeader
    Friend WithEvents CHStanPop As ColumnHeader
    Friend WithEvents CHStanAkt As ColumnHeader
    Friend WithEvents CHIlosc As ColumnHeader
    Friend WithEvents PnlToolStrip As Panel
    Friend WithEvents ToolStripListVPozycje As ToolStrip
    Friend WithEvents ToolStripListVPozycjeBtNew As ToolStripButton
    Friend WithEvents ToolStripListVPozycjeOpen As ToolStripButton
    Friend WithEvents ToolStripListVPozycjeSep01 As ToolStripSeparator
    Friend WithEvents ToolStripListVPozycjeDelete As ToolStripButton
    Friend WithEvents GBoxTypyMiernikow As GroupBox
    Friend WithEvents GBoxParametry As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents DtDataDo As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents DtDataOd As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents DtDataOdczytu As DateTimePicker
    Friend WithEvents GBoxNazwa As GroupBox
    Friend WithEvents ListVTypyMiernikow As ListView
    Friend WithEvents CHTypyMiernikowSymbol As ColumnHeader
    Friend WithEvents CHTypyMiernikowNazwa As ColumnHeader
    Friend WithEvents CtxMnuStripTypyMiernikow As ContextMenuStrip
    Friend WithEvents CtxMnuStripTypyMiernikowNew As ToolStripMenuItem
    Friend WithEvents CtxMnuStripTypyMiernikowSep01 As ToolStripSeparator
    Friend WithEvents CtxMnuStripTypyMiernikowDelete As ToolStripMenuItem
    Friend WithEvents ImgListVTypyMiernikow As ImageList
End Class
