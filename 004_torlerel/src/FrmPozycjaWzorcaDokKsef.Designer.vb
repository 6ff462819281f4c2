<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmPozycjaWzorcaDokKsef
    Inherits frmBaseItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPozycjaWzorcaDokKsef))
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHNrKonta = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PnlTBar = New System.Windows.Forms.Panel()
        Me.TBar = New System.Windows.Forms.ToolBar()
        Me.TBarBtNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarSep02 = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtDelete = New System.Windows.Forms.ToolBarButton()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.GBoxPozycje.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxPozycje)
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(760, 393)
        '
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "")
        Me.ImgListTBar.Images.SetKeyName(1, "")
        Me.ImgListTBar.Images.SetKeyName(2, "")
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(760, 97)
        Me.GBox.TabIndex = 104
        Me.GBox.TabStop = False
        '
        'LblSort
        '
        Me.LblSort.Location = New System.Drawing.Point(19, 23)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(72, 14)
        Me.LblSort.TabIndex = 26
        Me.LblSort.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(19, 42)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(67, 20)
        Me.TxtSort.TabIndex = 25
        Me.TxtSort.Tag = ""
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(106, 23)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(48, 14)
        Me.LblNazwa.TabIndex = 1
        Me.LblNazwa.Text = "Treść"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(106, 42)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(635, 20)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.Add(Me.PnlListV)
        Me.GBoxPozycje.Controls.Add(Me.PnlTBar)
        Me.GBoxPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxPozycje.Location = New System.Drawing.Point(0, 97)
        Me.GBoxPozycje.Name = "GBoxPozycje"
        Me.GBoxPozycje.Size = New System.Drawing.Size(760, 296)
        Me.GBoxPozycje.TabIndex = 105
        Me.GBoxPozycje.TabStop = False
        Me.GBoxPozycje.Text = "Zapisy"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListV)
        Me.PnlListV.Location = New System.Drawing.Point(4, 53)
        Me.PnlListV.Margin = New System.Windows.Forms.Padding(0)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.PnlListV.Size = New System.Drawing.Size(745, 233)
        Me.PnlListV.TabIndex = 3
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNrKonta, Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader2})
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(8, 0)
        Me.ListV.Margin = New System.Windows.Forms.Padding(0)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(729, 233)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 5
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHNrKonta
        '
        Me.CHNrKonta.Text = "Nr konta"
        Me.CHNrKonta.Width = 100
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Strona"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Filtr"
        Me.ColumnHeader3.Width = 150
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBar)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(3, 16)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.PnlTBar.Size = New System.Drawing.Size(754, 32)
        Me.PnlTBar.TabIndex = 2
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarBtNew, Me.TBarBtOpen, Me.TBarSep02, Me.TBarBtDelete})
        Me.TBar.Divider = False
        Me.TBar.DropDownArrows = True
        Me.TBar.ImageList = Me.ImgListTBar
        Me.TBar.Location = New System.Drawing.Point(10, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = True
        Me.TBar.Size = New System.Drawing.Size(744, 26)
        Me.TBar.TabIndex = 0
        '
        'TBarBtNew
        '
        Me.TBarBtNew.ImageIndex = 0
        Me.TBarBtNew.Name = "TBarBtNew"
        Me.TBarBtNew.Tag = "NEW"
        Me.TBarBtNew.ToolTipText = "Dodaj"
        '
        'TBarBtOpen
        '
        Me.TBarBtOpen.ImageIndex = 2
        Me.TBarBtOpen.Name = "TBarBtOpen"
        Me.TBarBtOpen.Tag = "OPEN"
        Me.TBarBtOpen.ToolTipText = "Edycja"
        '
        'TBarSep02
        '
        Me.TBarSep02.Name = "TBarSep02"
        Me.TBarSep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtDelete
        '
        Me.TBarBtDelete.ImageIndex = 1
        Me.TBarBtDelete.Name = "TBarBtDelete"
        Me.TBarBtDelete.Tag = "DELETE"
        Me.TBarBtDelete.ToolTipText = "Usuń"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Kwoty"
        Me.ColumnHeader2.Width = 300
        '
        'frmPozycjaWzorcaDokKsef
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(760, 430)
        Me.Name = "frmPozycjaWzorcaDokKsef"
        Me.Text = "Pozycja wzorca"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.GBoxPozycje.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImgListTBar As System.Windows.Forms.ImageList
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents GBoxPozycje As System.Windows.Forms.GroupBox
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents CHNrKonta As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents TBar As System.Windows.Forms.ToolBar
    Friend WithEvents TBarBtNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
End Class
