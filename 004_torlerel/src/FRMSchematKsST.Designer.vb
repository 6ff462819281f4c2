<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSchematKsST
    Inherits frmBaseDbItem

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows. Nie należy używać żadnego
    'edytora kodu.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSchematKsST))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtTresc = New System.Windows.Forms.TextBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListVPozycje = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PnlToolBar = New System.Windows.Forms.Panel()
        Me.TSListV = New System.Windows.Forms.ToolStrip()
        Me.TSListVNew = New System.Windows.Forms.ToolStripButton()
        Me.TSListVOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSListVDelete = New System.Windows.Forms.ToolStripButton()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlToolBar.SuspendLayout()
        Me.TSListV.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(677, 329)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.TxtTresc)
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(677, 152)
        Me.GBox.TabIndex = 2
        Me.GBox.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Treść dokumentu"
        '
        'TxtTresc
        '
        Me.TxtTresc.Location = New System.Drawing.Point(12, 105)
        Me.TxtTresc.MaxLength = 100
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(650, 22)
        Me.TxtTresc.TabIndex = 12
        Me.TxtTresc.Tag = ""
        '
        'LblSort
        '
        Me.LblSort.AutoSize = True
        Me.LblSort.Location = New System.Drawing.Point(603, 16)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(66, 16)
        Me.LblSort.TabIndex = 11
        Me.LblSort.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(606, 37)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(56, 22)
        Me.TxtSort.TabIndex = 1
        Me.TxtSort.Tag = ""
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(12, 16)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(48, 16)
        Me.LblNazwa.TabIndex = 7
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 37)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(588, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBox)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(677, 152)
        Me.PnlTop.TabIndex = 3
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.PnlListV)
        Me.PnlFill.Controls.Add(Me.PnlToolBar)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 152)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(677, 177)
        Me.PnlFill.TabIndex = 4
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListVPozycje)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(0, 26)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(677, 151)
        Me.PnlListV.TabIndex = 1
        '
        'ListVPozycje
        '
        Me.ListVPozycje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader2})
        Me.ListVPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVPozycje.FullRowSelect = True
        Me.ListVPozycje.HideSelection = False
        Me.ListVPozycje.Location = New System.Drawing.Point(0, 0)
        Me.ListVPozycje.MultiSelect = False
        Me.ListVPozycje.Name = "ListVPozycje"
        Me.ListVPozycje.Size = New System.Drawing.Size(677, 151)
        Me.ListVPozycje.TabIndex = 0
        Me.ListVPozycje.UseCompatibleStateImageBehavior = False
        Me.ListVPozycje.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Lp"
        Me.ColumnHeader1.Width = 50
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Konta WN"
        Me.ColumnHeader3.Width = 120
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Konta MA"
        Me.ColumnHeader4.Width = 120
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Opis"
        Me.ColumnHeader2.Width = 200
        '
        'PnlToolBar
        '
        Me.PnlToolBar.Controls.Add(Me.TSListV)
        Me.PnlToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlToolBar.Location = New System.Drawing.Point(0, 0)
        Me.PnlToolBar.Name = "PnlToolBar"
        Me.PnlToolBar.Size = New System.Drawing.Size(677, 26)
        Me.PnlToolBar.TabIndex = 0
        '
        'TSListV
        '
        Me.TSListV.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.TSListV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSListVNew, Me.TSListVOpen, Me.ToolStripSeparator1, Me.TSListVDelete})
        Me.TSListV.Location = New System.Drawing.Point(0, 0)
        Me.TSListV.Name = "TSListV"
        Me.TSListV.Size = New System.Drawing.Size(677, 27)
        Me.TSListV.TabIndex = 0
        Me.TSListV.Text = "ToolStrip1"
        '
        'TSListVNew
        '
        Me.TSListVNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSListVNew.Image = My.Resources.Resources._New
        Me.TSListVNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSListVNew.Name = "TSListVNew"
        Me.TSListVNew.Size = New System.Drawing.Size(29, 24)
        Me.TSListVNew.Tag = "NEW"
        Me.TSListVNew.ToolTipText = "Dodaj"
        '
        'TSListVOpen
        '
        Me.TSListVOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSListVOpen.Image = My.Resources.Resources.Open
        Me.TSListVOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSListVOpen.Name = "TSListVOpen"
        Me.TSListVOpen.Size = New System.Drawing.Size(29, 24)
        Me.TSListVOpen.Tag = "OPEN"
        Me.TSListVOpen.ToolTipText = "Edycja"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'TSListVDelete
        '
        Me.TSListVDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSListVDelete.Image = My.Resources.Resources.Delete
        Me.TSListVDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSListVDelete.Name = "TSListVDelete"
        Me.TSListVDelete.Size = New System.Drawing.Size(29, 24)
        Me.TSListVDelete.Tag = "DELETE"
        Me.TSListVDelete.ToolTipText = "Usuń"
        '
        'FrmSchematKsST
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(677, 366)
        Me.Name = "FrmSchematKsST"
        Me.Text = "Schemat księgowania ST"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.PnlTop.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlToolBar.ResumeLayout(False)
        Me.PnlToolBar.PerformLayout()
        Me.TSListV.ResumeLayout(False)
        Me.TSListV.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As GroupBox
    Friend WithEvents LblSort As Label
    Friend WithEvents TxtSort As TextBox
    Friend WithEvents LblNazwa As Label
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents ImgListBt As ImageList
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtTresc As TextBox
    Friend WithEvents PnlFill As Panel
    Friend WithEvents PnlListV As Panel
    Friend WithEvents PnlToolBar As Panel
    Friend WithEvents TSListV As ToolStrip
    Friend WithEvents TSListVNew As ToolStripButton
    Friend WithEvents TSListVOpen As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TSListVDelete As ToolStripButton
    Friend WithEvents PnlTop As Panel
    Friend WithEvents ListVPozycje As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
End Class
