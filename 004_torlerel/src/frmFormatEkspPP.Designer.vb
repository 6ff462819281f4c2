<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmFormatEkspPP
    Inherits torlerel.frmBaseDbItem

    'Formularz przesłania metodę Dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'NOTE: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormatEkspPP))
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboCodePage = New System.Windows.Forms.ComboBox()
        Me.TxtSeparatorTekstu = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSeparatorPol = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHNr = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHTypPola = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHTypWartosci = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHFormatString = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuListV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuListVNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuListVDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVSep02 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuListVMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuListVSep03 = New System.Windows.Forms.ToolStripSeparator()
        Me.CtxMnuListVNarzedzia = New System.Windows.Forms.ToolStripMenuItem()
        Me.PnlTBar = New System.Windows.Forms.Panel()
        Me.TStripListV = New System.Windows.Forms.ToolStrip()
        Me.TsBtNew = New System.Windows.Forms.ToolStripButton()
        Me.TsBtOpen = New System.Windows.Forms.ToolStripButton()
        Me.TsBtSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsBtDelete = New System.Windows.Forms.ToolStripButton()
        Me.TsBtSep02 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsBtMoveUp = New System.Windows.Forms.ToolStripButton()
        Me.TsBtMoveDown = New System.Windows.Forms.ToolStripButton()
        Me.TsBtSep03 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsBtNarzedzia = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CtxMnuStNarzedzia = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxMnuStNarzedziaPocztowyElixirO = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStNarzedziaPkoBpElixirO = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtxMnuStNarzedziaPekaoSaProfficePli = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.CtxMnuListV.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.TStripListV.SuspendLayout()
        Me.CtxMnuStNarzedzia.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(928, 534)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GroupBox1)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(928, 100)
        Me.PnlTop.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CboCodePage)
        Me.GroupBox1.Controls.Add(Me.TxtSeparatorTekstu)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtSeparatorPol)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtNazwa)
        Me.GroupBox1.Controls.Add(Me.LblNazwa)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(928, 100)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ogólne"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(709, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Strona kodowa"
        '
        'CboCodePage
        '
        Me.CboCodePage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCodePage.FormattingEnabled = True
        Me.CboCodePage.Location = New System.Drawing.Point(712, 48)
        Me.CboCodePage.Name = "CboCodePage"
        Me.CboCodePage.Size = New System.Drawing.Size(204, 24)
        Me.CboCodePage.TabIndex = 6
        '
        'TxtSeparatorTekstu
        '
        Me.TxtSeparatorTekstu.Location = New System.Drawing.Point(673, 47)
        Me.TxtSeparatorTekstu.MaxLength = 1
        Me.TxtSeparatorTekstu.Name = "TxtSeparatorTekstu"
        Me.TxtSeparatorTekstu.Size = New System.Drawing.Size(22, 22)
        Me.TxtSeparatorTekstu.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(552, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Separator tekstu:"
        '
        'TxtSeparatorPol
        '
        Me.TxtSeparatorPol.Location = New System.Drawing.Point(512, 47)
        Me.TxtSeparatorPol.MaxLength = 1
        Me.TxtSeparatorPol.Name = "TxtSeparatorPol"
        Me.TxtSeparatorPol.Size = New System.Drawing.Size(22, 22)
        Me.TxtSeparatorPol.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(408, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Separator pól:"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 48)
        Me.TxtNazwa.MaxLength = 100
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(390, 22)
        Me.TxtNazwa.TabIndex = 1
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(9, 27)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(50, 17)
        Me.LblNazwa.TabIndex = 0
        Me.LblNazwa.Text = "Nazwa"
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.PnlListV)
        Me.PnlFill.Controls.Add(Me.PnlTBar)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 100)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(928, 434)
        Me.PnlFill.TabIndex = 1
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListV)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(0, 31)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(928, 403)
        Me.PnlListV.TabIndex = 1
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNr, Me.CHNazwa, Me.CHTypPola, Me.CHTypWartosci, Me.CHFormatString})
        Me.ListV.ContextMenuStrip = Me.CtxMnuListV
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(0, 0)
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(928, 403)
        Me.ListV.TabIndex = 0
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHNr
        '
        Me.CHNr.Text = "Nr pola"
        Me.CHNr.Width = 70
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 200
        '
        'CHTypPola
        '
        Me.CHTypPola.Text = "Typ pola"
        Me.CHTypPola.Width = 150
        '
        'CHTypWartosci
        '
        Me.CHTypWartosci.Text = "Rodzaj wartości"
        Me.CHTypWartosci.Width = 300
        '
        'CHFormatString
        '
        Me.CHFormatString.Text = "Ciąg formatujący"
        Me.CHFormatString.Width = 120
        '
        'CtxMnuListV
        '
        Me.CtxMnuListV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuListVNew, Me.CtxMnuListVOpen, Me.CtxMnuListVSep01, Me.CtxMnuListVDelete, Me.CtxMnuListVSep02, Me.CtxMnuListVMoveUp, Me.CtxMnuListVMoveDown, Me.CtxMnuListVSep03, Me.CtxMnuListVNarzedzia})
        Me.CtxMnuListV.Name = "CtxMnuListV"
        Me.CtxMnuListV.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.CtxMnuListV.Size = New System.Drawing.Size(192, 154)
        '
        'CtxMnuListVNew
        '
        Me.CtxMnuListVNew.Image = My.Resources.Resources._New
        Me.CtxMnuListVNew.Name = "CtxMnuListVNew"
        Me.CtxMnuListVNew.Size = New System.Drawing.Size(191, 22)
        Me.CtxMnuListVNew.Tag = "NEW"
        Me.CtxMnuListVNew.Text = "Dodaj"
        '
        'CtxMnuListVOpen
        '
        Me.CtxMnuListVOpen.Image = My.Resources.Resources.Open16
        Me.CtxMnuListVOpen.Name = "CtxMnuListVOpen"
        Me.CtxMnuListVOpen.Size = New System.Drawing.Size(191, 22)
        Me.CtxMnuListVOpen.Tag = "OPEN"
        Me.CtxMnuListVOpen.Text = "Edycja"
        '
        'CtxMnuListVSep01
        '
        Me.CtxMnuListVSep01.Name = "CtxMnuListVSep01"
        Me.CtxMnuListVSep01.Size = New System.Drawing.Size(188, 6)
        '
        'CtxMnuListVDelete
        '
        Me.CtxMnuListVDelete.Image = My.Resources.Resources.Delete16
        Me.CtxMnuListVDelete.Name = "CtxMnuListVDelete"
        Me.CtxMnuListVDelete.Size = New System.Drawing.Size(191, 22)
        Me.CtxMnuListVDelete.Tag = "DELETE"
        Me.CtxMnuListVDelete.Text = "Usuń"
        '
        'CtxMnuListVSep02
        '
        Me.CtxMnuListVSep02.Name = "CtxMnuListVSep02"
        Me.CtxMnuListVSep02.Size = New System.Drawing.Size(188, 6)
        '
        'CtxMnuListVMoveUp
        '
        Me.CtxMnuListVMoveUp.Image = My.Resources.Resources.ARW08UP
        Me.CtxMnuListVMoveUp.Name = "CtxMnuListVMoveUp"
        Me.CtxMnuListVMoveUp.Size = New System.Drawing.Size(191, 22)
        Me.CtxMnuListVMoveUp.Tag = "MOVEUP"
        Me.CtxMnuListVMoveUp.Text = "Przesuń w górę"
        '
        'CtxMnuListVMoveDown
        '
        Me.CtxMnuListVMoveDown.Image = My.Resources.Resources.ARW08DN
        Me.CtxMnuListVMoveDown.Name = "CtxMnuListVMoveDown"
        Me.CtxMnuListVMoveDown.Size = New System.Drawing.Size(191, 22)
        Me.CtxMnuListVMoveDown.Tag = "MOVEDOWN"
        Me.CtxMnuListVMoveDown.Text = "Przesuń w dół"
        '
        'CtxMnuListVSep03
        '
        Me.CtxMnuListVSep03.Name = "CtxMnuListVSep03"
        Me.CtxMnuListVSep03.Size = New System.Drawing.Size(188, 6)
        '
        'CtxMnuListVNarzedzia
        '
        Me.CtxMnuListVNarzedzia.Image = My.Resources.Resources.Tools16
        Me.CtxMnuListVNarzedzia.Name = "CtxMnuListVNarzedzia"
        Me.CtxMnuListVNarzedzia.Size = New System.Drawing.Size(191, 22)
        Me.CtxMnuListVNarzedzia.Text = "Narzędzia"
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TStripListV)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(0, 0)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Size = New System.Drawing.Size(928, 31)
        Me.PnlTBar.TabIndex = 0
        '
        'TStripListV
        '
        Me.TStripListV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsBtNew, Me.TsBtOpen, Me.TsBtSep01, Me.TsBtDelete, Me.TsBtSep02, Me.TsBtMoveUp, Me.TsBtMoveDown, Me.TsBtSep03, Me.TsBtNarzedzia})
        Me.TStripListV.Location = New System.Drawing.Point(0, 0)
        Me.TStripListV.Name = "TStripListV"
        Me.TStripListV.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.TStripListV.Size = New System.Drawing.Size(928, 25)
        Me.TStripListV.TabIndex = 0
        Me.TStripListV.Text = "ToolStrip1"
        '
        'TsBtNew
        '
        Me.TsBtNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtNew.Image = My.Resources.Resources._New
        Me.TsBtNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtNew.Name = "TsBtNew"
        Me.TsBtNew.Size = New System.Drawing.Size(23, 22)
        Me.TsBtNew.Tag = "NEW"
        Me.TsBtNew.Text = "Dodaj"
        Me.TsBtNew.ToolTipText = "Nowe pole"
        '
        'TsBtOpen
        '
        Me.TsBtOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtOpen.Image = My.Resources.Resources.Open16
        Me.TsBtOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtOpen.Name = "TsBtOpen"
        Me.TsBtOpen.Size = New System.Drawing.Size(23, 22)
        Me.TsBtOpen.Tag = "OPEN"
        Me.TsBtOpen.Text = "Edycja"
        Me.TsBtOpen.ToolTipText = "Edycja"
        '
        'TsBtSep01
        '
        Me.TsBtSep01.Name = "TsBtSep01"
        Me.TsBtSep01.Size = New System.Drawing.Size(6, 25)
        '
        'TsBtDelete
        '
        Me.TsBtDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtDelete.Image = My.Resources.Resources.Delete16
        Me.TsBtDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtDelete.Name = "TsBtDelete"
        Me.TsBtDelete.Size = New System.Drawing.Size(23, 22)
        Me.TsBtDelete.Tag = "DELETE"
        Me.TsBtDelete.Text = "Usuń"
        Me.TsBtDelete.ToolTipText = "Usuń"
        '
        'TsBtSep02
        '
        Me.TsBtSep02.Name = "TsBtSep02"
        Me.TsBtSep02.Size = New System.Drawing.Size(6, 25)
        '
        'TsBtMoveUp
        '
        Me.TsBtMoveUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtMoveUp.Image = My.Resources.Resources.ARW08UP
        Me.TsBtMoveUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtMoveUp.Name = "TsBtMoveUp"
        Me.TsBtMoveUp.Size = New System.Drawing.Size(23, 22)
        Me.TsBtMoveUp.Tag = "MOVEUP"
        Me.TsBtMoveUp.ToolTipText = "Przesuń do góry"
        '
        'TsBtMoveDown
        '
        Me.TsBtMoveDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtMoveDown.Image = My.Resources.Resources.ARW08DN
        Me.TsBtMoveDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtMoveDown.Name = "TsBtMoveDown"
        Me.TsBtMoveDown.Size = New System.Drawing.Size(23, 22)
        Me.TsBtMoveDown.Tag = "MOVEDOWN"
        Me.TsBtMoveDown.ToolTipText = "Przesuń do dołu"
        '
        'TsBtSep03
        '
        Me.TsBtSep03.Name = "TsBtSep03"
        Me.TsBtSep03.Size = New System.Drawing.Size(6, 25)
        '
        'TsBtNarzedzia
        '
        Me.TsBtNarzedzia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtNarzedzia.Image = My.Resources.Resources.Tools16
        Me.TsBtNarzedzia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtNarzedzia.Name = "TsBtNarzedzia"
        Me.TsBtNarzedzia.Size = New System.Drawing.Size(29, 22)
        Me.TsBtNarzedzia.ToolTipText = "Formaty predefiniowane"
        '
        'CtxMnuStNarzedzia
        '
        Me.CtxMnuStNarzedzia.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxMnuStNarzedziaPocztowyElixirO, Me.CtxMnuStNarzedziaPkoBpElixirO, Me.CtxMnuStNarzedziaPekaoSaProfficePli})
        Me.CtxMnuStNarzedzia.Name = "CtxMnuStNarzedzia"
        Me.CtxMnuStNarzedzia.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.CtxMnuStNarzedzia.Size = New System.Drawing.Size(313, 70)
        Me.CtxMnuStNarzedzia.Tag = ""
        '
        'CtxMnuStNarzedziaPocztowyElixirO
        '
        Me.CtxMnuStNarzedziaPocztowyElixirO.Name = "CtxMnuStNarzedziaPocztowyElixirO"
        Me.CtxMnuStNarzedziaPocztowyElixirO.Size = New System.Drawing.Size(312, 22)
        Me.CtxMnuStNarzedziaPocztowyElixirO.Tag = "BANKPOCZTOWYELIXIRO"
        Me.CtxMnuStNarzedziaPocztowyElixirO.Text = "Bank Pocztowy Multicash / Elixir-O"
        '
        'CtxMnuStNarzedziaPkoBpElixirO
        '
        Me.CtxMnuStNarzedziaPkoBpElixirO.Name = "CtxMnuStNarzedziaPkoBpElixirO"
        Me.CtxMnuStNarzedziaPkoBpElixirO.Size = New System.Drawing.Size(312, 22)
        Me.CtxMnuStNarzedziaPkoBpElixirO.Tag = "PKOBPELIXIRO"
        Me.CtxMnuStNarzedziaPkoBpElixirO.Text = "PKO BP Elixir-O"
        '
        'CtxMnuStNarzedziaPekaoSaProfficePli
        '
        Me.CtxMnuStNarzedziaPekaoSaProfficePli.Name = "CtxMnuStNarzedziaPekaoSaProfficePli"
        Me.CtxMnuStNarzedziaPekaoSaProfficePli.Size = New System.Drawing.Size(312, 22)
        Me.CtxMnuStNarzedziaPekaoSaProfficePli.Tag = "PEKAOSAPROFFICEPLI"
        Me.CtxMnuStNarzedziaPekaoSaProfficePli.Text = "Pekao S.A. - PROFFICE PLI"
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "CRDFLE13.ICO")
        '
        'frmFormatEkspPP
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(928, 571)
        Me.Name = "frmFormatEkspPP"
        Me.Text = "Format eksportu do banku poleceń przelewu "
        Me.Controls.SetChildIndex(Me.PanelFill, 0)
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.CtxMnuListV.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.TStripListV.ResumeLayout(False)
        Me.TStripListV.PerformLayout()
        Me.CtxMnuStNarzedzia.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtSeparatorPol As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboCodePage As System.Windows.Forms.ComboBox
    Friend WithEvents TxtSeparatorTekstu As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents TStripListV As System.Windows.Forms.ToolStrip
    Friend WithEvents TsBtNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsBtDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtSep02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsBtMoveUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtMoveDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtSep03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CHNr As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHTypPola As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHTypWartosci As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHFormatString As System.Windows.Forms.ColumnHeader
    Friend WithEvents TsBtNarzedzia As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CtxMnuStNarzedzia As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuStNarzedziaPocztowyElixirO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuStNarzedziaPkoBpElixirO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxMnuListVNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuListVDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVSep02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuListVMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxMnuListVSep03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxMnuListVNarzedzia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuStNarzedziaPekaoSaProfficePli As System.Windows.Forms.ToolStripMenuItem
End Class
