<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmZapisWzorcaDokKsef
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmZapisWzorcaDokKsef))
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHWskaznik1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHWskaznik2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTBar = New System.Windows.Forms.Panel()
        Me.TBar = New System.Windows.Forms.ToolBar()
        Me.TBarBtNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarSep02 = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtDelete = New System.Windows.Forms.ToolBarButton()
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtFiltr = New System.Windows.Forms.TextBox()
        Me.TxtNrKonta = New System.Windows.Forms.TextBox()
        Me.LblStrona = New System.Windows.Forms.Label()
        Me.CboStrona = New System.Windows.Forms.ComboBox()
        Me.LblNrKonta = New System.Windows.Forms.Label()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.BtKonto = New System.Windows.Forms.Button()
        Me.CboTypFiltra = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.GBoxPozycje.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(737, 517)
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.CboTypFiltra)
        Me.GBox.Controls.Add(Me.GBoxPozycje)
        Me.GBox.Controls.Add(Me.Label2)
        Me.GBox.Controls.Add(Me.TxtFiltr)
        Me.GBox.Controls.Add(Me.TxtNrKonta)
        Me.GBox.Controls.Add(Me.LblStrona)
        Me.GBox.Controls.Add(Me.CboStrona)
        Me.GBox.Controls.Add(Me.LblNrKonta)
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.BtKonto)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(737, 517)
        Me.GBox.TabIndex = 105
        Me.GBox.TabStop = False
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.Add(Me.PnlListV)
        Me.GBoxPozycje.Controls.Add(Me.PnlTBar)
        Me.GBoxPozycje.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GBoxPozycje.Location = New System.Drawing.Point(3, 218)
        Me.GBoxPozycje.Name = "GBoxPozycje"
        Me.GBoxPozycje.Size = New System.Drawing.Size(731, 296)
        Me.GBoxPozycje.TabIndex = 106
        Me.GBoxPozycje.TabStop = False
        Me.GBoxPozycje.Text = "Kwoty"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListV)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 48)
        Me.PnlListV.Margin = New System.Windows.Forms.Padding(0)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.PnlListV.Size = New System.Drawing.Size(725, 245)
        Me.PnlListV.TabIndex = 3
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.CHWskaznik1, Me.CHWskaznik2})
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(8, 0)
        Me.ListV.Margin = New System.Windows.Forms.Padding(0)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(709, 245)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 5
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Kwota"
        Me.ColumnHeader2.Width = 250
        '
        'CHWskaznik1
        '
        Me.CHWskaznik1.Text = "Mnożnik 1"
        Me.CHWskaznik1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWskaznik1.Width = 100
        '
        'CHWskaznik2
        '
        Me.CHWskaznik2.Text = "Mnożnik 2"
        Me.CHWskaznik2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWskaznik2.Width = 100
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBar)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(3, 16)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.PnlTBar.Size = New System.Drawing.Size(725, 32)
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
        Me.TBar.Size = New System.Drawing.Size(715, 26)
        Me.TBar.TabIndex = 0
        '
        'TBarBtNew
        '
        Me.TBarBtNew.ImageIndex = 0
        Me.TBarBtNew.Name = "TBarBtNew"
        Me.TBarBtNew.Tag = "NEW"
        Me.TBarBtNew.ToolTipText = "Dodaj kwotę"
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
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "")
        Me.ImgListTBar.Images.SetKeyName(1, "")
        Me.ImgListTBar.Images.SetKeyName(2, "")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 15)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Filtr towaru / usługi"
        '
        'TxtFiltr
        '
        Me.TxtFiltr.Location = New System.Drawing.Point(24, 171)
        Me.TxtFiltr.MaxLength = 150
        Me.TxtFiltr.Name = "TxtFiltr"
        Me.TxtFiltr.Size = New System.Drawing.Size(686, 20)
        Me.TxtFiltr.TabIndex = 5
        '
        'TxtNrKonta
        '
        Me.TxtNrKonta.Location = New System.Drawing.Point(110, 51)
        Me.TxtNrKonta.MaxLength = 50
        Me.TxtNrKonta.Name = "TxtNrKonta"
        Me.TxtNrKonta.Size = New System.Drawing.Size(120, 20)
        Me.TxtNrKonta.TabIndex = 1
        '
        'LblStrona
        '
        Me.LblStrona.Location = New System.Drawing.Point(279, 28)
        Me.LblStrona.Name = "LblStrona"
        Me.LblStrona.Size = New System.Drawing.Size(125, 17)
        Me.LblStrona.TabIndex = 37
        Me.LblStrona.Text = "Strona"
        Me.LblStrona.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboStrona
        '
        Me.CboStrona.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStrona.Location = New System.Drawing.Point(279, 50)
        Me.CboStrona.Name = "CboStrona"
        Me.CboStrona.Size = New System.Drawing.Size(168, 21)
        Me.CboStrona.TabIndex = 3
        '
        'LblNrKonta
        '
        Me.LblNrKonta.Location = New System.Drawing.Point(110, 29)
        Me.LblNrKonta.Name = "LblNrKonta"
        Me.LblNrKonta.Size = New System.Drawing.Size(140, 17)
        Me.LblNrKonta.TabIndex = 28
        Me.LblNrKonta.Text = "Konto księgowe"
        Me.LblNrKonta.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblSort
        '
        Me.LblSort.Location = New System.Drawing.Point(24, 30)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(72, 17)
        Me.LblSort.TabIndex = 24
        Me.LblSort.Text = "Kolejność"
        Me.LblSort.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(24, 52)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(67, 20)
        Me.TxtSort.TabIndex = 0
        Me.TxtSort.Tag = ""
        '
        'BtKonto
        '
        Me.BtKonto.ImageIndex = 0
        Me.BtKonto.ImageList = Me.ImgListBt
        Me.BtKonto.Location = New System.Drawing.Point(235, 51)
        Me.BtKonto.Name = "BtKonto"
        Me.BtKonto.Size = New System.Drawing.Size(24, 23)
        Me.BtKonto.TabIndex = 2
        '
        'CboTypFiltra
        '
        Me.CboTypFiltra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypFiltra.Location = New System.Drawing.Point(24, 114)
        Me.CboTypFiltra.Name = "CboTypFiltra"
        Me.CboTypFiltra.Size = New System.Drawing.Size(423, 21)
        Me.CboTypFiltra.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 151)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(483, 15)
        Me.Label1.TabIndex = 110
        Me.Label1.Text = "Nazwa towaru / usługi - uwzględnia tylko te pozycje faktury, które odpowiadają wzo" & _
            "rcowi"
        '
        'FrmZapisWzorcaDokKsef
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(737, 554)
        Me.Name = "FrmZapisWzorcaDokKsef"
        Me.Text = "Zapis"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.GBoxPozycje.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNrKonta As System.Windows.Forms.TextBox
    Friend WithEvents LblStrona As System.Windows.Forms.Label
    Friend WithEvents CboStrona As System.Windows.Forms.ComboBox
    Friend WithEvents LblNrKonta As System.Windows.Forms.Label
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents BtKonto As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtFiltr As System.Windows.Forms.TextBox
    Friend WithEvents ImgListTBar As System.Windows.Forms.ImageList
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents GBoxPozycje As System.Windows.Forms.GroupBox
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWskaznik1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWskaznik2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents TBar As System.Windows.Forms.ToolBar
    Friend WithEvents TBarBtNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents CboTypFiltra As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
