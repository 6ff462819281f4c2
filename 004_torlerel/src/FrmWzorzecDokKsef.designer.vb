<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmWzorzecDokKsef
    Inherits torlerel.frmBaseDbItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWzorzecDokKsef))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtNip = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabProsty = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtNrKonta4XX = New System.Windows.Forms.TextBox()
        Me.LblNazwaKonta2XX = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtNrKonta2XX = New System.Windows.Forms.Button()
        Me.BtNrKonta4XX = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblNazwaKonta4XX = New System.Windows.Forms.Label()
        Me.TxtNrKonta2XX = New System.Windows.Forms.TextBox()
        Me.TabZlozony = New System.Windows.Forms.TabPage()
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHTresc = CType(New System.Windows.Forms.ColumnHeader(),System.Windows.Forms.ColumnHeader)
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTBar = New System.Windows.Forms.Panel()
        Me.TBar = New System.Windows.Forms.ToolBar()
        Me.TBarBtNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarSep02 = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtDelete = New System.Windows.Forms.ToolBarButton()
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNip = New System.Windows.Forms.TextBox()
        Me.LblSymbol = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.PanelFill.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.Tab.SuspendLayout
        Me.TabProsty.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.TabZlozony.SuspendLayout
        Me.GBoxPozycje.SuspendLayout
        Me.PnlListV.SuspendLayout
        Me.PnlTBar.SuspendLayout
        Me.SuspendLayout
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(625, 407)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtNip)
        Me.GroupBox1.Controls.Add(Me.Tab)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtNip)
        Me.GroupBox1.Controls.Add(Me.LblSymbol)
        Me.GroupBox1.Controls.Add(Me.TxtSort)
        Me.GroupBox1.Controls.Add(Me.LblNazwa)
        Me.GroupBox1.Controls.Add(Me.TxtNazwa)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(625, 407)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = false
        '
        'BtNip
        '
        Me.BtNip.ImageIndex = 0
        Me.BtNip.ImageList = Me.ImgListBt
        Me.BtNip.Location = New System.Drawing.Point(132, 95)
        Me.BtNip.Name = "BtNip"
        Me.BtNip.Size = New System.Drawing.Size(27, 23)
        Me.BtNip.TabIndex = 35
        Me.BtNip.Tag = "NRKONTA2XX"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabProsty)
        Me.Tab.Controls.Add(Me.TabZlozony)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Tab.Location = New System.Drawing.Point(3, 148)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(619, 256)
        Me.Tab.TabIndex = 34
        '
        'TabProsty
        '
        Me.TabProsty.Controls.Add(Me.GroupBox2)
        Me.TabProsty.Location = New System.Drawing.Point(4, 22)
        Me.TabProsty.Name = "TabProsty"
        Me.TabProsty.Padding = New System.Windows.Forms.Padding(3)
        Me.TabProsty.Size = New System.Drawing.Size(538, 230)
        Me.TabProsty.TabIndex = 0
        Me.TabProsty.Text = "Wzorzec prosty"
        Me.TabProsty.UseVisualStyleBackColor = true
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtNrKonta4XX)
        Me.GroupBox2.Controls.Add(Me.LblNazwaKonta2XX)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.BtNrKonta2XX)
        Me.GroupBox2.Controls.Add(Me.BtNrKonta4XX)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.LblNazwaKonta4XX)
        Me.GroupBox2.Controls.Add(Me.TxtNrKonta2XX)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(532, 224)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = false
        '
        'TxtNrKonta4XX
        '
        Me.TxtNrKonta4XX.Location = New System.Drawing.Point(6, 106)
        Me.TxtNrKonta4XX.MaxLength = 50
        Me.TxtNrKonta4XX.Name = "TxtNrKonta4XX"
        Me.TxtNrKonta4XX.Size = New System.Drawing.Size(114, 20)
        Me.TxtNrKonta4XX.TabIndex = 25
        Me.TxtNrKonta4XX.TabStop = false
        Me.TxtNrKonta4XX.Tag = ""
        '
        'LblNazwaKonta2XX
        '
        Me.LblNazwaKonta2XX.Location = New System.Drawing.Point(162, 47)
        Me.LblNazwaKonta2XX.Name = "LblNazwaKonta2XX"
        Me.LblNazwaKonta2XX.Size = New System.Drawing.Size(356, 23)
        Me.LblNazwaKonta2XX.TabIndex = 33
        Me.LblNazwaKonta2XX.Text = "Label3"
        Me.LblNazwaKonta2XX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(6, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 15)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Nr konta przeciwstawnego np. 4XX"
        '
        'BtNrKonta2XX
        '
        Me.BtNrKonta2XX.ImageIndex = 0
        Me.BtNrKonta2XX.ImageList = Me.ImgListBt
        Me.BtNrKonta2XX.Location = New System.Drawing.Point(129, 46)
        Me.BtNrKonta2XX.Name = "BtNrKonta2XX"
        Me.BtNrKonta2XX.Size = New System.Drawing.Size(27, 23)
        Me.BtNrKonta2XX.TabIndex = 3
        Me.BtNrKonta2XX.Tag = "NRKONTA2XX"
        '
        'BtNrKonta4XX
        '
        Me.BtNrKonta4XX.ImageIndex = 0
        Me.BtNrKonta4XX.ImageList = Me.ImgListBt
        Me.BtNrKonta4XX.Location = New System.Drawing.Point(126, 106)
        Me.BtNrKonta4XX.Name = "BtNrKonta4XX"
        Me.BtNrKonta4XX.Size = New System.Drawing.Size(27, 23)
        Me.BtNrKonta4XX.TabIndex = 5
        Me.BtNrKonta4XX.Tag = "NRKONTA4XX"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(9, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 15)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Nr konta 2XX"
        '
        'LblNazwaKonta4XX
        '
        Me.LblNazwaKonta4XX.Location = New System.Drawing.Point(159, 107)
        Me.LblNazwaKonta4XX.Name = "LblNazwaKonta4XX"
        Me.LblNazwaKonta4XX.Size = New System.Drawing.Size(356, 23)
        Me.LblNazwaKonta4XX.TabIndex = 29
        Me.LblNazwaKonta4XX.Text = "Label3"
        Me.LblNazwaKonta4XX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtNrKonta2XX
        '
        Me.TxtNrKonta2XX.Location = New System.Drawing.Point(9, 46)
        Me.TxtNrKonta2XX.MaxLength = 50
        Me.TxtNrKonta2XX.Name = "TxtNrKonta2XX"
        Me.TxtNrKonta2XX.Size = New System.Drawing.Size(114, 20)
        Me.TxtNrKonta2XX.TabIndex = 30
        Me.TxtNrKonta2XX.TabStop = false
        Me.TxtNrKonta2XX.Tag = ""
        '
        'TabZlozony
        '
        Me.TabZlozony.Controls.Add(Me.GBoxPozycje)
        Me.TabZlozony.Location = New System.Drawing.Point(4, 22)
        Me.TabZlozony.Name = "TabZlozony"
        Me.TabZlozony.Padding = New System.Windows.Forms.Padding(3)
        Me.TabZlozony.Size = New System.Drawing.Size(611, 230)
        Me.TabZlozony.TabIndex = 1
        Me.TabZlozony.Text = "Wzorzec złożony"
        Me.TabZlozony.UseVisualStyleBackColor = true
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.Add(Me.PnlListV)
        Me.GBoxPozycje.Controls.Add(Me.PnlTBar)
        Me.GBoxPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxPozycje.Location = New System.Drawing.Point(3, 3)
        Me.GBoxPozycje.Name = "GBoxPozycje"
        Me.GBoxPozycje.Size = New System.Drawing.Size(605, 224)
        Me.GBoxPozycje.TabIndex = 103
        Me.GBoxPozycje.TabStop = false
        Me.GBoxPozycje.Text = "Pozycje"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListV)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 48)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.PnlListV.Size = New System.Drawing.Size(599, 173)
        Me.PnlListV.TabIndex = 3
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHTresc, Me.ColumnHeader1})
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.HideSelection = false
        Me.ListV.Location = New System.Drawing.Point(8, 0)
        Me.ListV.MultiSelect = false
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(583, 173)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 5
        Me.ListV.UseCompatibleStateImageBehavior = false
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHTresc
        '
        Me.CHTresc.Text = "Treść pozycji"
        Me.CHTresc.Width = 300
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"),System.Windows.Forms.ImageListStreamer)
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
        Me.PnlTBar.Size = New System.Drawing.Size(599, 32)
        Me.PnlTBar.TabIndex = 2
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarBtNew, Me.TBarBtOpen, Me.TBarSep02, Me.TBarBtDelete})
        Me.TBar.Divider = false
        Me.TBar.DropDownArrows = true
        Me.TBar.ImageList = Me.ImgListTBar
        Me.TBar.Location = New System.Drawing.Point(10, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = true
        Me.TBar.Size = New System.Drawing.Size(589, 26)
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
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "")
        Me.ImgListTBar.Images.SetKeyName(1, "")
        Me.ImgListTBar.Images.SetKeyName(2, "")
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(10, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 15)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Nip"
        '
        'TxtNip
        '
        Me.TxtNip.Location = New System.Drawing.Point(10, 96)
        Me.TxtNip.MaxLength = 10
        Me.TxtNip.Name = "TxtNip"
        Me.TxtNip.Size = New System.Drawing.Size(114, 20)
        Me.TxtNip.TabIndex = 14
        Me.TxtNip.TabStop = false
        Me.TxtNip.Tag = ""
        '
        'LblSymbol
        '
        Me.LblSymbol.AutoSize = true
        Me.LblSymbol.Location = New System.Drawing.Point(445, 18)
        Me.LblSymbol.Name = "LblSymbol"
        Me.LblSymbol.Size = New System.Drawing.Size(61, 15)
        Me.LblSymbol.TabIndex = 13
        Me.LblSymbol.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(445, 39)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(76, 20)
        Me.TxtSort.TabIndex = 2
        Me.TxtSort.Tag = ""
        Me.TxtSort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = true
        Me.LblNazwa.Location = New System.Drawing.Point(12, 18)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(80, 15)
        Me.LblNazwa.TabIndex = 12
        Me.LblNazwa.Text = "Nazwa / treść"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 39)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(427, 20)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Zapisy"
        Me.ColumnHeader1.Width = 250
        '
        'FrmWzorzecDokKsef
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(625, 444)
        Me.Name = "FrmWzorzecDokKsef"
        Me.Text = "Wzorzec księgowania dokumentu Ksef"
        Me.PanelFill.ResumeLayout(false)
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.Tab.ResumeLayout(false)
        Me.TabProsty.ResumeLayout(false)
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.TabZlozony.ResumeLayout(false)
        Me.GBoxPozycje.ResumeLayout(false)
        Me.PnlListV.ResumeLayout(false)
        Me.PnlTBar.ResumeLayout(false)
        Me.PnlTBar.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents LblSymbol As Label
    Friend WithEvents TxtSort As TextBox
    Friend WithEvents LblNazwa As Label
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtNip As TextBox
    Friend WithEvents ImgListBt As ImageList
    Friend WithEvents BtNrKonta4XX As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtNrKonta4XX As TextBox
    Friend WithEvents LblNazwaKonta4XX As Label
    Friend WithEvents LblNazwaKonta2XX As Label
    Friend WithEvents BtNrKonta2XX As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtNrKonta2XX As TextBox
    Friend WithEvents Tab As TabControl
    Friend WithEvents TabProsty As TabPage
    Friend WithEvents TabZlozony As TabPage
    Friend WithEvents BtNip As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents ImgListTBar As ImageList
    Friend WithEvents ImgListV As ImageList
    Friend WithEvents GBoxPozycje As GroupBox
    Friend WithEvents PnlListV As Panel
    Friend WithEvents ListV As ListView
    Friend WithEvents CHTresc As ColumnHeader
    Friend WithEvents PnlTBar As Panel
    Friend WithEvents TBar As ToolBar
    Friend WithEvents TBarBtNew As ToolBarButton
    Friend WithEvents TBarBtOpen As ToolBarButton
    Friend WithEvents TBarSep02 As ToolBarButton
    Friend WithEvents TBarBtDelete As ToolBarButton
    Friend WithEvents ColumnHeader1 As ColumnHeader
End Class
