<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmSearch
    Inherits torlerel.frmBaseItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Ogólne", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Księgowość", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup3 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Rozrachunki", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup4 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Czynsze", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup5 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Zasoby", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup6 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Usterki", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("hdfgdh")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("fgj")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("dthgsrthrts")
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHUlica = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHPoczta = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.TxtSearchedText = New System.Windows.Forms.TextBox()
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabWyniki = New System.Windows.Forms.TabPage()
        Me.TabSzczegoly = New System.Windows.Forms.TabPage()
        Me.ListVSzczegoly = New System.Windows.Forms.ListView()
        Me.CHListVSzczegolyNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImgListVSzczegoly = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabWyniki.SuspendLayout()
        Me.TabSzczegoly.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(904, 469)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.ListV)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(3, 3)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(890, 371)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHUlica, Me.CHPoczta})
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(3, 18)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(884, 350)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 0
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 300
        '
        'CHUlica
        '
        Me.CHUlica.Text = "Ulica"
        Me.CHUlica.Width = 300
        '
        'CHPoczta
        '
        Me.CHPoczta.Text = "Poczta"
        Me.CHPoczta.Width = 200
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "Face.ico")
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.TxtSearchedText)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(904, 63)
        Me.GBoxTop.TabIndex = 1
        Me.GBoxTop.TabStop = False
        Me.GBoxTop.Text = "Wpisz szukaną frazę i naciśnij ENTER"
        '
        'TxtSearchedText
        '
        Me.TxtSearchedText.Location = New System.Drawing.Point(12, 21)
        Me.TxtSearchedText.MaxLength = 100
        Me.TxtSearchedText.Name = "TxtSearchedText"
        Me.TxtSearchedText.Size = New System.Drawing.Size(880, 22)
        Me.TxtSearchedText.TabIndex = 0
        Me.TxtSearchedText.Tag = "DEFAULT"
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(904, 63)
        Me.PnlTop.TabIndex = 2
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.Tab)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 63)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(904, 406)
        Me.PnlFill.TabIndex = 3
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabWyniki)
        Me.Tab.Controls.Add(Me.TabSzczegoly)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(904, 406)
        Me.Tab.TabIndex = 1
        '
        'TabWyniki
        '
        Me.TabWyniki.Controls.Add(Me.GBox01)
        Me.TabWyniki.Location = New System.Drawing.Point(4, 25)
        Me.TabWyniki.Name = "TabWyniki"
        Me.TabWyniki.Padding = New System.Windows.Forms.Padding(3)
        Me.TabWyniki.Size = New System.Drawing.Size(896, 377)
        Me.TabWyniki.TabIndex = 0
        Me.TabWyniki.Text = "Wyniki wyszukiwania"
        Me.TabWyniki.UseVisualStyleBackColor = True
        '
        'TabSzczegoly
        '
        Me.TabSzczegoly.Controls.Add(Me.ListVSzczegoly)
        Me.TabSzczegoly.Location = New System.Drawing.Point(4, 25)
        Me.TabSzczegoly.Name = "TabSzczegoly"
        Me.TabSzczegoly.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSzczegoly.Size = New System.Drawing.Size(896, 377)
        Me.TabSzczegoly.TabIndex = 1
        Me.TabSzczegoly.Text = "Szczegóły"
        Me.TabSzczegoly.UseVisualStyleBackColor = True
        '
        'ListVSzczegoly
        '
        Me.ListVSzczegoly.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVSzczegolyNazwa})
        Me.ListVSzczegoly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVSzczegoly.FullRowSelect = True
        ListViewGroup1.Header = "Ogólne"
        ListViewGroup1.Name = "ListVSzczegolyGrOgolne"
        ListViewGroup1.Tag = "OGOLNE"
        ListViewGroup2.Header = "Księgowość"
        ListViewGroup2.Name = "ListVSzczegolyGrKsiegi"
        ListViewGroup2.Tag = "KSIEGI"
        ListViewGroup3.Header = "Rozrachunki"
        ListViewGroup3.Name = "ListVSzczegolyGrRozrachunki"
        ListViewGroup3.Tag = "ROZRACHUNKI"
        ListViewGroup4.Header = "Czynsze"
        ListViewGroup4.Name = "ListVSzczegolyGrCzynsze"
        ListViewGroup4.Tag = "CZYNSZE"
        ListViewGroup5.Header = "Zasoby"
        ListViewGroup5.Name = "ListVSzczegolyGrZasoby"
        ListViewGroup5.Tag = "ZASOBY"
        ListViewGroup6.Header = "Usterki"
        ListViewGroup6.Name = "ListVSzczegolyGrUsterki"
        ListViewGroup6.Tag = "USTERKI"
        Me.ListVSzczegoly.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2, ListViewGroup3, ListViewGroup4, ListViewGroup5, ListViewGroup6})
        ListViewItem1.Group = ListViewGroup1
        ListViewItem2.Group = ListViewGroup2
        ListViewItem3.Group = ListViewGroup2
        Me.ListVSzczegoly.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3})
        Me.ListVSzczegoly.Location = New System.Drawing.Point(3, 3)
        Me.ListVSzczegoly.MultiSelect = False
        Me.ListVSzczegoly.Name = "ListVSzczegoly"
        Me.ListVSzczegoly.Size = New System.Drawing.Size(890, 371)
        Me.ListVSzczegoly.SmallImageList = Me.ImgListVSzczegoly
        Me.ListVSzczegoly.TabIndex = 0
        Me.ListVSzczegoly.UseCompatibleStateImageBehavior = False
        Me.ListVSzczegoly.View = System.Windows.Forms.View.Details
        '
        'CHListVSzczegolyNazwa
        '
        Me.CHListVSzczegolyNazwa.Text = "Nazwa"
        Me.CHListVSzczegolyNazwa.Width = 800
        '
        'ImgListVSzczegoly
        '
        Me.ImgListVSzczegoly.ImageStream = CType(resources.GetObject("ImgListVSzczegoly.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListVSzczegoly.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListVSzczegoly.Images.SetKeyName(0, "CRDFLE07.ICO")
        Me.ImgListVSzczegoly.Images.SetKeyName(1, "Forsa.ico")
        Me.ImgListVSzczegoly.Images.SetKeyName(2, "Budynek.ico")
        Me.ImgListVSzczegoly.Images.SetKeyName(3, "Usterka32.ico")
        Me.ImgListVSzczegoly.Images.SetKeyName(4, "Document.ico")
        Me.ImgListVSzczegoly.Images.SetKeyName(5, "GRAPH01.ICO")
        '
        'frmSearch
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(904, 506)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSearch"
        Me.Text = "Znajdź"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.PnlTop.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.Tab.ResumeLayout(False)
        Me.TabWyniki.ResumeLayout(False)
        Me.TabSzczegoly.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHUlica As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPoczta As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents TxtSearchedText As System.Windows.Forms.TextBox
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabWyniki As System.Windows.Forms.TabPage
    Friend WithEvents TabSzczegoly As System.Windows.Forms.TabPage
    Friend WithEvents ListVSzczegoly As System.Windows.Forms.ListView
    Friend WithEvents CHListVSzczegolyNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListVSzczegoly As System.Windows.Forms.ImageList

End Class
