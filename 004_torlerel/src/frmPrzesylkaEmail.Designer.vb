<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmPrzesylkaEmail
    Inherits torlerel.frmBaseDbItem

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Element jest wymagany przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows. 
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrzesylkaEmail))
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.PnlTresc = New System.Windows.Forms.Panel()
        Me.TabTresc = New System.Windows.Forms.TabControl()
        Me.TabTrescText = New System.Windows.Forms.TabPage()
        Me.TxtTresc = New System.Windows.Forms.TextBox()
        Me.CtxMnuStripTresc = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStripTrescCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripTrescCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripTrescPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStripTrescSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuStripTrescInsertTekst = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabTrescHtml = New System.Windows.Forms.TabPage()
        Me.WBTresc = New System.Windows.Forms.WebBrowser()
        Me.PnlTemat = New System.Windows.Forms.Panel()
        Me.GBoxTemat = New System.Windows.Forms.GroupBox()
        Me.TxtTemat = New System.Windows.Forms.TextBox()
        Me.PnlZalaczniki = New System.Windows.Forms.Panel()
        Me.GBoxBottom = New System.Windows.Forms.GroupBox()
        Me.ListVZalaczniki = New System.Windows.Forms.ListView()
        Me.CHZalacznikiNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHZalacznikiRozmiar = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuZalaczniki = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuItemZalacznikiAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuItemZalacznikiOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuItemZalacznikiSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuItemZalacznikiDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlAdresaci = New System.Windows.Forms.Panel()
        Me.GBoxAdresaci = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboFolder = New System.Windows.Forms.ComboBox()
        Me.TabAdresaci = New System.Windows.Forms.TabControl()
        Me.TabAdresaciDo = New System.Windows.Forms.TabPage()
        Me.ListVAdresaciDo = New System.Windows.Forms.ListView()
        Me.CHAdresaciDoEmail = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHAdresaciDoNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuAdresaciDo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuItemAdresaciDoAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuItemAdresaciDoOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuItemAdresaciDoSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuItemAdresaciDoDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabAdresaciDw = New System.Windows.Forms.TabPage()
        Me.ListVAdresaciDw = New System.Windows.Forms.ListView()
        Me.TabAdresaciDwEmail = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabAdresaciDwNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuAdresaciDw = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuItemAdresaciDwAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuItemAdresaciDwOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuItemAdresaciDwSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuItemAdresaciDwDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabAdresaciUdw = New System.Windows.Forms.TabPage()
        Me.ListVAdresaciUdw = New System.Windows.Forms.ListView()
        Me.TabAdresaciUdwEmail = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabAdresaciUdwNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuAdresaciUdw = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuItemAdresaciUdwAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuItemAdresaciUdwOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuItemAdresaciUdwSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuItemAdresaciUdwDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuItemZalacznikiSep02 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuItemZalacznikiRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelFill.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.PnlTresc.SuspendLayout()
        Me.TabTresc.SuspendLayout()
        Me.TabTrescText.SuspendLayout()
        Me.CtxMnuStripTresc.SuspendLayout()
        Me.TabTrescHtml.SuspendLayout()
        Me.PnlTemat.SuspendLayout()
        Me.GBoxTemat.SuspendLayout()
        Me.PnlZalaczniki.SuspendLayout()
        Me.GBoxBottom.SuspendLayout()
        Me.CtxMnuZalaczniki.SuspendLayout()
        Me.PnlAdresaci.SuspendLayout()
        Me.GBoxAdresaci.SuspendLayout()
        Me.TabAdresaci.SuspendLayout()
        Me.TabAdresaciDo.SuspendLayout()
        Me.CtxMnuAdresaciDo.SuspendLayout()
        Me.TabAdresaciDw.SuspendLayout()
        Me.CtxMnuAdresaciDw.SuspendLayout()
        Me.TabAdresaciUdw.SuspendLayout()
        Me.CtxMnuAdresaciUdw.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(871, 720)
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.PnlTresc)
        Me.PnlMain.Controls.Add(Me.PnlTemat)
        Me.PnlMain.Controls.Add(Me.PnlZalaczniki)
        Me.PnlMain.Controls.Add(Me.PnlAdresaci)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(871, 720)
        Me.PnlMain.TabIndex = 0
        '
        'PnlTresc
        '
        Me.PnlTresc.Controls.Add(Me.TabTresc)
        Me.PnlTresc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlTresc.Location = New System.Drawing.Point(0, 283)
        Me.PnlTresc.Name = "PnlTresc"
        Me.PnlTresc.Size = New System.Drawing.Size(871, 316)
        Me.PnlTresc.TabIndex = 5
        '
        'TabTresc
        '
        Me.TabTresc.Controls.Add(Me.TabTrescText)
        Me.TabTresc.Controls.Add(Me.TabTrescHtml)
        Me.TabTresc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabTresc.Location = New System.Drawing.Point(0, 0)
        Me.TabTresc.Name = "TabTresc"
        Me.TabTresc.SelectedIndex = 0
        Me.TabTresc.Size = New System.Drawing.Size(871, 316)
        Me.TabTresc.TabIndex = 3
        '
        'TabTrescText
        '
        Me.TabTrescText.Controls.Add(Me.TxtTresc)
        Me.TabTrescText.Location = New System.Drawing.Point(4, 25)
        Me.TabTrescText.Name = "TabTrescText"
        Me.TabTrescText.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrescText.Size = New System.Drawing.Size(863, 287)
        Me.TabTrescText.TabIndex = 0
        Me.TabTrescText.Text = "Treść"
        Me.TabTrescText.UseVisualStyleBackColor = True
        '
        'TxtTresc
        '
        Me.TxtTresc.AcceptsReturn = True
        Me.TxtTresc.ContextMenuStrip = Me.CtxMnuStripTresc
        Me.TxtTresc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtTresc.Location = New System.Drawing.Point(3, 3)
        Me.TxtTresc.MaxLength = 5000
        Me.TxtTresc.Multiline = True
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtTresc.Size = New System.Drawing.Size(857, 281)
        Me.TxtTresc.TabIndex = 3
        '
        'CtxMnuStripTresc
        '
        Me.CtxMnuStripTresc.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuStripTresc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStripTrescCopy, Me.CtxMnuStripTrescCut, Me.CtxMnuStripTrescPaste, Me.CtxMnuStripTrescSep01, Me.CtxMnuStripTrescInsertTekst})
        Me.CtxMnuStripTresc.Name = "CtxMnuStripTresc"
        Me.CtxMnuStripTresc.Size = New System.Drawing.Size(158, 106)
        '
        'CtxMnuStripTrescCopy
        '
        Me.CtxMnuStripTrescCopy.Name = "CtxMnuStripTrescCopy"
        Me.CtxMnuStripTrescCopy.Size = New System.Drawing.Size(157, 24)
        Me.CtxMnuStripTrescCopy.Tag = "TRESCCOPY"
        Me.CtxMnuStripTrescCopy.Text = "Kopiuj"
        '
        'CtxMnuStripTrescCut
        '
        Me.CtxMnuStripTrescCut.Name = "CtxMnuStripTrescCut"
        Me.CtxMnuStripTrescCut.Size = New System.Drawing.Size(157, 24)
        Me.CtxMnuStripTrescCut.Tag = "TRESCCUT"
        Me.CtxMnuStripTrescCut.Text = "Wytnij"
        '
        'CtxMnuStripTrescPaste
        '
        Me.CtxMnuStripTrescPaste.Name = "CtxMnuStripTrescPaste"
        Me.CtxMnuStripTrescPaste.Size = New System.Drawing.Size(157, 24)
        Me.CtxMnuStripTrescPaste.Tag = "TRESCPASTE"
        Me.CtxMnuStripTrescPaste.Text = "Wklej"
        '
        'CtxMnuStripTrescSep01
        '
        Me.CtxMnuStripTrescSep01.Name = "CtxMnuStripTrescSep01"
        Me.CtxMnuStripTrescSep01.Size = New System.Drawing.Size(154, 6)
        '
        'CtxMnuStripTrescInsertTekst
        '
        Me.CtxMnuStripTrescInsertTekst.Name = "CtxMnuStripTrescInsertTekst"
        Me.CtxMnuStripTrescInsertTekst.Size = New System.Drawing.Size(157, 24)
        Me.CtxMnuStripTrescInsertTekst.Tag = "TRESCINSERTTEKST"
        Me.CtxMnuStripTrescInsertTekst.Text = "Wstaw treść"
        '
        'TabTrescHtml
        '
        Me.TabTrescHtml.Controls.Add(Me.WBTresc)
        Me.TabTrescHtml.Location = New System.Drawing.Point(4, 25)
        Me.TabTrescHtml.Name = "TabTrescHtml"
        Me.TabTrescHtml.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrescHtml.Size = New System.Drawing.Size(863, 287)
        Me.TabTrescHtml.TabIndex = 1
        Me.TabTrescHtml.Text = "Widok HTML"
        Me.TabTrescHtml.UseVisualStyleBackColor = True
        '
        'WBTresc
        '
        Me.WBTresc.AllowNavigation = False
        Me.WBTresc.AllowWebBrowserDrop = False
        Me.WBTresc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WBTresc.IsWebBrowserContextMenuEnabled = False
        Me.WBTresc.Location = New System.Drawing.Point(3, 3)
        Me.WBTresc.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WBTresc.Name = "WBTresc"
        Me.WBTresc.Size = New System.Drawing.Size(857, 281)
        Me.WBTresc.TabIndex = 0
        Me.WBTresc.WebBrowserShortcutsEnabled = False
        '
        'PnlTemat
        '
        Me.PnlTemat.Controls.Add(Me.GBoxTemat)
        Me.PnlTemat.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTemat.Location = New System.Drawing.Point(0, 223)
        Me.PnlTemat.Name = "PnlTemat"
        Me.PnlTemat.Size = New System.Drawing.Size(871, 60)
        Me.PnlTemat.TabIndex = 4
        '
        'GBoxTemat
        '
        Me.GBoxTemat.Controls.Add(Me.TxtTemat)
        Me.GBoxTemat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTemat.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTemat.Name = "GBoxTemat"
        Me.GBoxTemat.Size = New System.Drawing.Size(871, 60)
        Me.GBoxTemat.TabIndex = 0
        Me.GBoxTemat.TabStop = False
        Me.GBoxTemat.Text = "Temat"
        '
        'TxtTemat
        '
        Me.TxtTemat.Location = New System.Drawing.Point(7, 24)
        Me.TxtTemat.MaxLength = 200
        Me.TxtTemat.Name = "TxtTemat"
        Me.TxtTemat.Size = New System.Drawing.Size(857, 22)
        Me.TxtTemat.TabIndex = 2
        '
        'PnlZalaczniki
        '
        Me.PnlZalaczniki.Controls.Add(Me.GBoxBottom)
        Me.PnlZalaczniki.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlZalaczniki.Location = New System.Drawing.Point(0, 599)
        Me.PnlZalaczniki.Name = "PnlZalaczniki"
        Me.PnlZalaczniki.Size = New System.Drawing.Size(871, 121)
        Me.PnlZalaczniki.TabIndex = 2
        '
        'GBoxBottom
        '
        Me.GBoxBottom.Controls.Add(Me.ListVZalaczniki)
        Me.GBoxBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxBottom.Location = New System.Drawing.Point(0, 0)
        Me.GBoxBottom.Name = "GBoxBottom"
        Me.GBoxBottom.Size = New System.Drawing.Size(871, 121)
        Me.GBoxBottom.TabIndex = 0
        Me.GBoxBottom.TabStop = False
        Me.GBoxBottom.Text = "Załączniki"
        '
        'ListVZalaczniki
        '
        Me.ListVZalaczniki.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHZalacznikiNazwa, Me.CHZalacznikiRozmiar})
        Me.ListVZalaczniki.ContextMenuStrip = Me.CtxMnuZalaczniki
        Me.ListVZalaczniki.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVZalaczniki.HideSelection = False
        Me.ListVZalaczniki.Location = New System.Drawing.Point(3, 18)
        Me.ListVZalaczniki.Name = "ListVZalaczniki"
        Me.ListVZalaczniki.Size = New System.Drawing.Size(865, 100)
        Me.ListVZalaczniki.SmallImageList = Me.ImgList
        Me.ListVZalaczniki.TabIndex = 4
        Me.ListVZalaczniki.UseCompatibleStateImageBehavior = False
        Me.ListVZalaczniki.View = System.Windows.Forms.View.Details
        '
        'CHZalacznikiNazwa
        '
        Me.CHZalacznikiNazwa.Text = "Nazwa"
        Me.CHZalacznikiNazwa.Width = 300
        '
        'CHZalacznikiRozmiar
        '
        Me.CHZalacznikiRozmiar.Text = "Rozmiar"
        Me.CHZalacznikiRozmiar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHZalacznikiRozmiar.Width = 150
        '
        'CtxMnuZalaczniki
        '
        Me.CtxMnuZalaczniki.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuZalaczniki.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuItemZalacznikiAdd, Me.CtxMnuItemZalacznikiOpen, Me.CtxMnuItemZalacznikiSep02, Me.CtxMnuItemZalacznikiRename, Me.CtxMnuItemZalacznikiSep01, Me.CtxMnuItemZalacznikiDelete})
        Me.CtxMnuZalaczniki.Name = "CtxMnuStripAdresaci"
        Me.CtxMnuZalaczniki.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.CtxMnuZalaczniki.Size = New System.Drawing.Size(171, 120)
        '
        'CtxMnuItemZalacznikiAdd
        '
        Me.CtxMnuItemZalacznikiAdd.Image = My.Resources.Resources._New
        Me.CtxMnuItemZalacznikiAdd.Name = "CtxMnuItemZalacznikiAdd"
        Me.CtxMnuItemZalacznikiAdd.Size = New System.Drawing.Size(170, 26)
        Me.CtxMnuItemZalacznikiAdd.Tag = "ZALACZNIKADD"
        Me.CtxMnuItemZalacznikiAdd.Text = "Dodaj"
        '
        'CtxMnuItemZalacznikiOpen
        '
        Me.CtxMnuItemZalacznikiOpen.Image = My.Resources.Resources.Open16
        Me.CtxMnuItemZalacznikiOpen.Name = "CtxMnuItemZalacznikiOpen"
        Me.CtxMnuItemZalacznikiOpen.Size = New System.Drawing.Size(170, 26)
        Me.CtxMnuItemZalacznikiOpen.Tag = "ZALACZNIKOPEN"
        Me.CtxMnuItemZalacznikiOpen.Text = "Podgląd"
        '
        'CtxMnuItemZalacznikiSep01
        '
        Me.CtxMnuItemZalacznikiSep01.Name = "CtxMnuItemZalacznikiSep01"
        Me.CtxMnuItemZalacznikiSep01.Size = New System.Drawing.Size(167, 6)
        '
        'CtxMnuItemZalacznikiDelete
        '
        Me.CtxMnuItemZalacznikiDelete.Image = My.Resources.Resources.Delete16
        Me.CtxMnuItemZalacznikiDelete.Name = "CtxMnuItemZalacznikiDelete"
        Me.CtxMnuItemZalacznikiDelete.Size = New System.Drawing.Size(170, 26)
        Me.CtxMnuItemZalacznikiDelete.Tag = "ZALACZNIKDELETE"
        Me.CtxMnuItemZalacznikiDelete.Text = "Usuń"
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "Face16.ico")
        Me.ImgList.Images.SetKeyName(1, "CLIP07.ICO")
        '
        'PnlAdresaci
        '
        Me.PnlAdresaci.Controls.Add(Me.GBoxAdresaci)
        Me.PnlAdresaci.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlAdresaci.Location = New System.Drawing.Point(0, 0)
        Me.PnlAdresaci.Name = "PnlAdresaci"
        Me.PnlAdresaci.Size = New System.Drawing.Size(871, 223)
        Me.PnlAdresaci.TabIndex = 1
        '
        'GBoxAdresaci
        '
        Me.GBoxAdresaci.Controls.Add(Me.Label1)
        Me.GBoxAdresaci.Controls.Add(Me.CboFolder)
        Me.GBoxAdresaci.Controls.Add(Me.TabAdresaci)
        Me.GBoxAdresaci.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxAdresaci.Location = New System.Drawing.Point(0, 0)
        Me.GBoxAdresaci.Name = "GBoxAdresaci"
        Me.GBoxAdresaci.Size = New System.Drawing.Size(871, 223)
        Me.GBoxAdresaci.TabIndex = 2
        Me.GBoxAdresaci.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Folder"
        '
        'CboFolder
        '
        Me.CboFolder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFolder.Location = New System.Drawing.Point(7, 40)
        Me.CboFolder.Name = "CboFolder"
        Me.CboFolder.Size = New System.Drawing.Size(288, 24)
        Me.CboFolder.TabIndex = 10
        '
        'TabAdresaci
        '
        Me.TabAdresaci.Controls.Add(Me.TabAdresaciDo)
        Me.TabAdresaci.Controls.Add(Me.TabAdresaciDw)
        Me.TabAdresaci.Controls.Add(Me.TabAdresaciUdw)
        Me.TabAdresaci.Location = New System.Drawing.Point(3, 79)
        Me.TabAdresaci.Name = "TabAdresaci"
        Me.TabAdresaci.SelectedIndex = 0
        Me.TabAdresaci.Size = New System.Drawing.Size(865, 134)
        Me.TabAdresaci.TabIndex = 0
        '
        'TabAdresaciDo
        '
        Me.TabAdresaciDo.Controls.Add(Me.ListVAdresaciDo)
        Me.TabAdresaciDo.Location = New System.Drawing.Point(4, 25)
        Me.TabAdresaciDo.Name = "TabAdresaciDo"
        Me.TabAdresaciDo.Size = New System.Drawing.Size(857, 105)
        Me.TabAdresaciDo.TabIndex = 0
        Me.TabAdresaciDo.Text = "Do"
        Me.TabAdresaciDo.UseVisualStyleBackColor = True
        '
        'ListVAdresaciDo
        '
        Me.ListVAdresaciDo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHAdresaciDoEmail, Me.CHAdresaciDoNazwa})
        Me.ListVAdresaciDo.ContextMenuStrip = Me.CtxMnuAdresaciDo
        Me.ListVAdresaciDo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVAdresaciDo.HideSelection = False
        Me.ListVAdresaciDo.Location = New System.Drawing.Point(0, 0)
        Me.ListVAdresaciDo.Name = "ListVAdresaciDo"
        Me.ListVAdresaciDo.Size = New System.Drawing.Size(857, 105)
        Me.ListVAdresaciDo.SmallImageList = Me.ImgList
        Me.ListVAdresaciDo.TabIndex = 1
        Me.ListVAdresaciDo.UseCompatibleStateImageBehavior = False
        Me.ListVAdresaciDo.View = System.Windows.Forms.View.Details
        '
        'CHAdresaciDoEmail
        '
        Me.CHAdresaciDoEmail.Text = "E-mail"
        Me.CHAdresaciDoEmail.Width = 300
        '
        'CHAdresaciDoNazwa
        '
        Me.CHAdresaciDoNazwa.Text = "Nazwa"
        Me.CHAdresaciDoNazwa.Width = 300
        '
        'CtxMnuAdresaciDo
        '
        Me.CtxMnuAdresaciDo.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuAdresaciDo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuItemAdresaciDoAdd, Me.CtxMnuItemAdresaciDoOpen, Me.CtxMnuItemAdresaciDoSep01, Me.CtxMnuItemAdresaciDoDelete})
        Me.CtxMnuAdresaciDo.Name = "CtxMnuAdresaci"
        Me.CtxMnuAdresaciDo.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.CtxMnuAdresaciDo.Size = New System.Drawing.Size(126, 88)
        '
        'CtxMnuItemAdresaciDoAdd
        '
        Me.CtxMnuItemAdresaciDoAdd.Image = My.Resources.Resources._New
        Me.CtxMnuItemAdresaciDoAdd.Name = "CtxMnuItemAdresaciDoAdd"
        Me.CtxMnuItemAdresaciDoAdd.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuItemAdresaciDoAdd.Tag = "ADRESATDOADD"
        Me.CtxMnuItemAdresaciDoAdd.Text = "Dodaj"
        '
        'CtxMnuItemAdresaciDoOpen
        '
        Me.CtxMnuItemAdresaciDoOpen.Image = My.Resources.Resources.Open16
        Me.CtxMnuItemAdresaciDoOpen.Name = "CtxMnuItemAdresaciDoOpen"
        Me.CtxMnuItemAdresaciDoOpen.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuItemAdresaciDoOpen.Tag = "ADRESATDOOPEN"
        Me.CtxMnuItemAdresaciDoOpen.Text = "Edycja"
        '
        'CtxMnuItemAdresaciDoSep01
        '
        Me.CtxMnuItemAdresaciDoSep01.Name = "CtxMnuItemAdresaciDoSep01"
        Me.CtxMnuItemAdresaciDoSep01.Size = New System.Drawing.Size(122, 6)
        '
        'CtxMnuItemAdresaciDoDelete
        '
        Me.CtxMnuItemAdresaciDoDelete.Image = My.Resources.Resources.Delete16
        Me.CtxMnuItemAdresaciDoDelete.Name = "CtxMnuItemAdresaciDoDelete"
        Me.CtxMnuItemAdresaciDoDelete.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuItemAdresaciDoDelete.Tag = "ADRESATDODELETE"
        Me.CtxMnuItemAdresaciDoDelete.Text = "Usuń"
        '
        'TabAdresaciDw
        '
        Me.TabAdresaciDw.Controls.Add(Me.ListVAdresaciDw)
        Me.TabAdresaciDw.Location = New System.Drawing.Point(4, 25)
        Me.TabAdresaciDw.Name = "TabAdresaciDw"
        Me.TabAdresaciDw.Size = New System.Drawing.Size(857, 105)
        Me.TabAdresaciDw.TabIndex = 1
        Me.TabAdresaciDw.Text = "Do wiadomości"
        Me.TabAdresaciDw.UseVisualStyleBackColor = True
        '
        'ListVAdresaciDw
        '
        Me.ListVAdresaciDw.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TabAdresaciDwEmail, Me.TabAdresaciDwNazwa})
        Me.ListVAdresaciDw.ContextMenuStrip = Me.CtxMnuAdresaciDw
        Me.ListVAdresaciDw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVAdresaciDw.HideSelection = False
        Me.ListVAdresaciDw.Location = New System.Drawing.Point(0, 0)
        Me.ListVAdresaciDw.Name = "ListVAdresaciDw"
        Me.ListVAdresaciDw.Size = New System.Drawing.Size(857, 105)
        Me.ListVAdresaciDw.SmallImageList = Me.ImgList
        Me.ListVAdresaciDw.TabIndex = 10
        Me.ListVAdresaciDw.UseCompatibleStateImageBehavior = False
        Me.ListVAdresaciDw.View = System.Windows.Forms.View.Details
        '
        'TabAdresaciDwEmail
        '
        Me.TabAdresaciDwEmail.Text = "E-mail"
        Me.TabAdresaciDwEmail.Width = 300
        '
        'TabAdresaciDwNazwa
        '
        Me.TabAdresaciDwNazwa.Text = "Nazwa"
        Me.TabAdresaciDwNazwa.Width = 300
        '
        'CtxMnuAdresaciDw
        '
        Me.CtxMnuAdresaciDw.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuAdresaciDw.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuItemAdresaciDwAdd, Me.CtxMnuItemAdresaciDwOpen, Me.CtxMnuItemAdresaciDwSep01, Me.CtxMnuItemAdresaciDwDelete})
        Me.CtxMnuAdresaciDw.Name = "CtxMnuAdresaci"
        Me.CtxMnuAdresaciDw.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.CtxMnuAdresaciDw.Size = New System.Drawing.Size(126, 88)
        '
        'CtxMnuItemAdresaciDwAdd
        '
        Me.CtxMnuItemAdresaciDwAdd.Image = My.Resources.Resources._New
        Me.CtxMnuItemAdresaciDwAdd.Name = "CtxMnuItemAdresaciDwAdd"
        Me.CtxMnuItemAdresaciDwAdd.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuItemAdresaciDwAdd.Tag = "ADRESATDWADD"
        Me.CtxMnuItemAdresaciDwAdd.Text = "Dodaj"
        '
        'CtxMnuItemAdresaciDwOpen
        '
        Me.CtxMnuItemAdresaciDwOpen.Image = My.Resources.Resources.Open16
        Me.CtxMnuItemAdresaciDwOpen.Name = "CtxMnuItemAdresaciDwOpen"
        Me.CtxMnuItemAdresaciDwOpen.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuItemAdresaciDwOpen.Tag = "ADRESATDWOPEN"
        Me.CtxMnuItemAdresaciDwOpen.Text = "Edycja"
        '
        'CtxMnuItemAdresaciDwSep01
        '
        Me.CtxMnuItemAdresaciDwSep01.Name = "CtxMnuItemAdresaciDwSep01"
        Me.CtxMnuItemAdresaciDwSep01.Size = New System.Drawing.Size(122, 6)
        '
        'CtxMnuItemAdresaciDwDelete
        '
        Me.CtxMnuItemAdresaciDwDelete.Image = My.Resources.Resources.Delete16
        Me.CtxMnuItemAdresaciDwDelete.Name = "CtxMnuItemAdresaciDwDelete"
        Me.CtxMnuItemAdresaciDwDelete.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuItemAdresaciDwDelete.Tag = "ADRESATDWDELETE"
        Me.CtxMnuItemAdresaciDwDelete.Text = "Usuń"
        '
        'TabAdresaciUdw
        '
        Me.TabAdresaciUdw.Controls.Add(Me.ListVAdresaciUdw)
        Me.TabAdresaciUdw.Location = New System.Drawing.Point(4, 25)
        Me.TabAdresaciUdw.Name = "TabAdresaciUdw"
        Me.TabAdresaciUdw.Size = New System.Drawing.Size(857, 105)
        Me.TabAdresaciUdw.TabIndex = 2
        Me.TabAdresaciUdw.Text = "Ukryte do wiadomości"
        Me.TabAdresaciUdw.UseVisualStyleBackColor = True
        '
        'ListVAdresaciUdw
        '
        Me.ListVAdresaciUdw.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.TabAdresaciUdwEmail, Me.TabAdresaciUdwNazwa})
        Me.ListVAdresaciUdw.ContextMenuStrip = Me.CtxMnuAdresaciUdw
        Me.ListVAdresaciUdw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVAdresaciUdw.HideSelection = False
        Me.ListVAdresaciUdw.Location = New System.Drawing.Point(0, 0)
        Me.ListVAdresaciUdw.Name = "ListVAdresaciUdw"
        Me.ListVAdresaciUdw.Size = New System.Drawing.Size(857, 105)
        Me.ListVAdresaciUdw.SmallImageList = Me.ImgList
        Me.ListVAdresaciUdw.TabIndex = 10
        Me.ListVAdresaciUdw.UseCompatibleStateImageBehavior = False
        Me.ListVAdresaciUdw.View = System.Windows.Forms.View.Details
        '
        'TabAdresaciUdwEmail
        '
        Me.TabAdresaciUdwEmail.Text = "E-mail"
        Me.TabAdresaciUdwEmail.Width = 300
        '
        'TabAdresaciUdwNazwa
        '
        Me.TabAdresaciUdwNazwa.Text = "Nazwa"
        Me.TabAdresaciUdwNazwa.Width = 300
        '
        'CtxMnuAdresaciUdw
        '
        Me.CtxMnuAdresaciUdw.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CtxMnuAdresaciUdw.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuItemAdresaciUdwAdd, Me.CtxMnuItemAdresaciUdwOpen, Me.CtxMnuItemAdresaciUdwSep01, Me.CtxMnuItemAdresaciUdwDelete})
        Me.CtxMnuAdresaciUdw.Name = "CtxMnuAdresaci"
        Me.CtxMnuAdresaciUdw.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.CtxMnuAdresaciUdw.Size = New System.Drawing.Size(126, 88)
        '
        'CtxMnuItemAdresaciUdwAdd
        '
        Me.CtxMnuItemAdresaciUdwAdd.Image = My.Resources.Resources._New
        Me.CtxMnuItemAdresaciUdwAdd.Name = "CtxMnuItemAdresaciUdwAdd"
        Me.CtxMnuItemAdresaciUdwAdd.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuItemAdresaciUdwAdd.Tag = "ADRESATUDWADD"
        Me.CtxMnuItemAdresaciUdwAdd.Text = "Dodaj"
        '
        'CtxMnuItemAdresaciUdwOpen
        '
        Me.CtxMnuItemAdresaciUdwOpen.Image = My.Resources.Resources.Open16
        Me.CtxMnuItemAdresaciUdwOpen.Name = "CtxMnuItemAdresaciUdwOpen"
        Me.CtxMnuItemAdresaciUdwOpen.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuItemAdresaciUdwOpen.Tag = "ADRESATUDWOPEN"
        Me.CtxMnuItemAdresaciUdwOpen.Text = "Edycja"
        '
        'CtxMnuItemAdresaciUdwSep01
        '
        Me.CtxMnuItemAdresaciUdwSep01.Name = "CtxMnuItemAdresaciUdwSep01"
        Me.CtxMnuItemAdresaciUdwSep01.Size = New System.Drawing.Size(122, 6)
        '
        'CtxMnuItemAdresaciUdwDelete
        '
        Me.CtxMnuItemAdresaciUdwDelete.Image = My.Resources.Resources.Delete16
        Me.CtxMnuItemAdresaciUdwDelete.Name = "CtxMnuItemAdresaciUdwDelete"
        Me.CtxMnuItemAdresaciUdwDelete.Size = New System.Drawing.Size(125, 26)
        Me.CtxMnuItemAdresaciUdwDelete.Tag = "ADRESATUDWDELETE"
        Me.CtxMnuItemAdresaciUdwDelete.Text = "Usuń"
        '
        'CtxMnuItemZalacznikiSep02
        '
        Me.CtxMnuItemZalacznikiSep02.Name = "CtxMnuItemZalacznikiSep02"
        Me.CtxMnuItemZalacznikiSep02.Size = New System.Drawing.Size(167, 6)
        '
        'CtxMnuItemZalacznikiRename
        '
        Me.CtxMnuItemZalacznikiRename.Name = "CtxMnuItemZalacznikiRename"
        Me.CtxMnuItemZalacznikiRename.Size = New System.Drawing.Size(170, 26)
        Me.CtxMnuItemZalacznikiRename.Tag = "ZALACZNIKRENAME"
        Me.CtxMnuItemZalacznikiRename.Text = "Zmień nazwę"
        '
        'frmPrzesylkaEmail
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(871, 757)
        Me.Name = "frmPrzesylkaEmail"
        Me.Text = "Przesyłka e-mail"
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.PnlTresc.ResumeLayout(False)
        Me.TabTresc.ResumeLayout(False)
        Me.TabTrescText.ResumeLayout(False)
        Me.TabTrescText.PerformLayout()
        Me.CtxMnuStripTresc.ResumeLayout(False)
        Me.TabTrescHtml.ResumeLayout(False)
        Me.PnlTemat.ResumeLayout(False)
        Me.GBoxTemat.ResumeLayout(False)
        Me.GBoxTemat.PerformLayout()
        Me.PnlZalaczniki.ResumeLayout(False)
        Me.GBoxBottom.ResumeLayout(False)
        Me.CtxMnuZalaczniki.ResumeLayout(False)
        Me.PnlAdresaci.ResumeLayout(False)
        Me.GBoxAdresaci.ResumeLayout(False)
        Me.GBoxAdresaci.PerformLayout()
        Me.TabAdresaci.ResumeLayout(False)
        Me.TabAdresaciDo.ResumeLayout(False)
        Me.CtxMnuAdresaciDo.ResumeLayout(False)
        Me.TabAdresaciDw.ResumeLayout(False)
        Me.CtxMnuAdresaciDw.ResumeLayout(False)
        Me.TabAdresaciUdw.ResumeLayout(False)
        Me.CtxMnuAdresaciUdw.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents PnlZalaczniki As System.Windows.Forms.Panel
    Friend WithEvents PnlAdresaci As System.Windows.Forms.Panel
    Friend WithEvents GBoxAdresaci As System.Windows.Forms.GroupBox
    Friend WithEvents TxtTemat As System.Windows.Forms.TextBox
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents ListVAdresaciDo As System.Windows.Forms.ListView
    Friend WithEvents CHAdresaciDoEmail As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgList As System.Windows.Forms.ImageList
    Friend WithEvents CHAdresaciDoNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents GBoxBottom As System.Windows.Forms.GroupBox
    Friend WithEvents ListVZalaczniki As System.Windows.Forms.ListView
    Friend WithEvents CHZalacznikiNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHZalacznikiRozmiar As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlTemat As System.Windows.Forms.Panel
    Friend WithEvents GBoxTemat As System.Windows.Forms.GroupBox
    Friend WithEvents TabAdresaci As System.Windows.Forms.TabControl
    Friend WithEvents TabAdresaciDo As System.Windows.Forms.TabPage
    Friend WithEvents TabAdresaciDw As System.Windows.Forms.TabPage
    Friend WithEvents TabAdresaciUdw As System.Windows.Forms.TabPage
    Friend WithEvents ListVAdresaciDw As System.Windows.Forms.ListView
    Friend WithEvents TabAdresaciDwEmail As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabAdresaciDwNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListVAdresaciUdw As System.Windows.Forms.ListView
    Friend WithEvents TabAdresaciUdwEmail As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabAdresaciUdwNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlTresc As System.Windows.Forms.Panel
    Friend WithEvents CtxMnuAdresaciDo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuItemAdresaciDoAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuItemAdresaciDoOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuItemAdresaciDoSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuItemAdresaciDoDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuZalaczniki As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuItemZalacznikiAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuItemZalacznikiSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuItemZalacznikiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CboFolder As System.Windows.Forms.ComboBox
    Friend WithEvents CtxMnuItemZalacznikiOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabTresc As System.Windows.Forms.TabControl
    Friend WithEvents TabTrescText As System.Windows.Forms.TabPage
    Friend WithEvents TabTrescHtml As System.Windows.Forms.TabPage
    Friend WithEvents WBTresc As System.Windows.Forms.WebBrowser
    Friend WithEvents CtxMnuAdresaciDw As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuItemAdresaciDwAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuItemAdresaciDwOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuItemAdresaciDwSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuItemAdresaciDwDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuAdresaciUdw As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuItemAdresaciUdwAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuItemAdresaciUdwOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuItemAdresaciUdwSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuItemAdresaciUdwDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuStripTresc As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuStripTrescCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuStripTrescCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuStripTrescPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuStripTrescSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuStripTrescInsertTekst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuItemZalacznikiSep02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuItemZalacznikiRename As System.Windows.Forms.ToolStripMenuItem
End Class
