<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmWzorzecKosztow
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWzorzecKosztow))
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("ListViewGroup", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("ListViewGroup", System.Windows.Forms.HorizontalAlignment.Left)
        Me.PnlTop = New System.Windows.Forms.Panel
        Me.GBoxTop = New System.Windows.Forms.GroupBox
        Me.BtPrint = New System.Windows.Forms.Button
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtKwota = New System.Windows.Forms.TextBox
        Me.BtKontoAnal = New System.Windows.Forms.Button
        Me.TxtKontoAnal = New System.Windows.Forms.Label
        Me.BtOblicz = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.CboKlucz = New System.Windows.Forms.ComboBox
        Me.PnlFill = New System.Windows.Forms.Panel
        Me.GBoxTab = New System.Windows.Forms.GroupBox
        Me.Tab = New System.Windows.Forms.TabControl
        Me.TabKonta = New System.Windows.Forms.TabPage
        Me.TreeVKonta = New System.Windows.Forms.TreeView
        Me.TabDekrety = New System.Windows.Forms.TabPage
        Me.ListVDekrety = New System.Windows.Forms.ListView
        Me.CHNrKonta = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHNazwaKonta = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHZasoby = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHWrKlucza = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHWskaznik = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.CHKwota = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.LblCbo = New System.Windows.Forms.Label()
        Me.CboSkladnikKlucz = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxTab.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabKonta.SuspendLayout()
        Me.TabDekrety.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(760, 433)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(760, 122)
        Me.PnlTop.TabIndex = 1
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.LblCbo)
        Me.GBoxTop.Controls.Add(Me.CboSkladnikKlucz)
        Me.GBoxTop.Controls.Add(Me.BtPrint)
        Me.GBoxTop.Controls.Add(Me.Label2)
        Me.GBoxTop.Controls.Add(Me.TxtKwota)
        Me.GBoxTop.Controls.Add(Me.BtKontoAnal)
        Me.GBoxTop.Controls.Add(Me.TxtKontoAnal)
        Me.GBoxTop.Controls.Add(Me.BtOblicz)
        Me.GBoxTop.Controls.Add(Me.Label4)
        Me.GBoxTop.Controls.Add(Me.Label3)
        Me.GBoxTop.Controls.Add(Me.CboKlucz)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(760, 122)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        '
        'BtPrint
        '
        Me.BtPrint.ImageIndex = 1
        Me.BtPrint.Location = New System.Drawing.Point(599, 83)
        Me.BtPrint.Name = "BtPrint"
        Me.BtPrint.Size = New System.Drawing.Size(86, 26)
        Me.BtPrint.TabIndex = 6
        Me.BtPrint.Text = "Drukuj"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "Ksieguj.ico")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(226, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 17)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Kwota"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(178, 83)
        Me.TxtKwota.MaxLength = 12
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(86, 22)
        Me.TxtKwota.TabIndex = 2
        Me.TxtKwota.Text = "0,00"
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtKontoAnal
        '
        Me.BtKontoAnal.ImageIndex = 0
        Me.BtKontoAnal.ImageList = Me.ImgListBt
        Me.BtKontoAnal.Location = New System.Drawing.Point(270, 35)
        Me.BtKontoAnal.Name = "BtKontoAnal"
        Me.BtKontoAnal.Size = New System.Drawing.Size(24, 21)
        Me.BtKontoAnal.TabIndex = 1
        '
        'TxtKontoAnal
        '
        Me.TxtKontoAnal.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoAnal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontoAnal.Location = New System.Drawing.Point(11, 35)
        Me.TxtKontoAnal.Name = "TxtKontoAnal"
        Me.TxtKontoAnal.Size = New System.Drawing.Size(253, 20)
        Me.TxtKontoAnal.TabIndex = 0
        Me.TxtKontoAnal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtOblicz
        '
        Me.BtOblicz.ImageIndex = 1
        Me.BtOblicz.Location = New System.Drawing.Point(599, 32)
        Me.BtOblicz.Name = "BtOblicz"
        Me.BtOblicz.Size = New System.Drawing.Size(86, 26)
        Me.BtOblicz.TabIndex = 7
        Me.BtOblicz.Text = "Oblicz"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(173, 17)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Analityczne konto kosztów"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(298, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 17)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Klucz podziałowy"
        '
        'CboKlucz
        '
        Me.CboKlucz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKlucz.FormattingEnabled = True
        Me.CboKlucz.Items.AddRange(New Object() {"Osiedle-Budynek-Rodzaj lokalu-Koszt", "Osiedle-Budynek-Koszt", "Osiedle-Nieruchomość-Rodzaj lokalu-Koszt", "Osiedle-Nieruchomość-Koszt"})
        Me.CboKlucz.Location = New System.Drawing.Point(301, 35)
        Me.CboKlucz.Name = "CboKlucz"
        Me.CboKlucz.Size = New System.Drawing.Size(282, 24)
        Me.CboKlucz.TabIndex = 3
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxTab)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 122)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(760, 311)
        Me.PnlFill.TabIndex = 2
        '
        'GBoxTab
        '
        Me.GBoxTab.Controls.Add(Me.Tab)
        Me.GBoxTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTab.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTab.Name = "GBoxTab"
        Me.GBoxTab.Size = New System.Drawing.Size(760, 311)
        Me.GBoxTab.TabIndex = 0
        Me.GBoxTab.TabStop = False
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabKonta)
        Me.Tab.Controls.Add(Me.TabDekrety)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(3, 18)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(754, 290)
        Me.Tab.TabIndex = 3
        '
        'TabKonta
        '
        Me.TabKonta.BackColor = System.Drawing.SystemColors.Control
        Me.TabKonta.Controls.Add(Me.TreeVKonta)
        Me.TabKonta.Location = New System.Drawing.Point(4, 25)
        Me.TabKonta.Name = "TabKonta"
        Me.TabKonta.Padding = New System.Windows.Forms.Padding(3)
        Me.TabKonta.Size = New System.Drawing.Size(746, 261)
        Me.TabKonta.TabIndex = 0
        Me.TabKonta.Text = "Konta"
        '
        'TreeVKonta
        '
        Me.TreeVKonta.CheckBoxes = True
        Me.TreeVKonta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeVKonta.HideSelection = False
        Me.TreeVKonta.Indent = 25
        Me.TreeVKonta.ItemHeight = 20
        Me.TreeVKonta.Location = New System.Drawing.Point(3, 3)
        Me.TreeVKonta.Name = "TreeVKonta"
        Me.TreeVKonta.Size = New System.Drawing.Size(740, 255)
        Me.TreeVKonta.TabIndex = 0
        '
        'TabDekrety
        '
        Me.TabDekrety.BackColor = System.Drawing.SystemColors.Control
        Me.TabDekrety.Controls.Add(Me.ListVDekrety)
        Me.TabDekrety.Location = New System.Drawing.Point(4, 25)
        Me.TabDekrety.Name = "TabDekrety"
        Me.TabDekrety.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDekrety.Size = New System.Drawing.Size(746, 261)
        Me.TabDekrety.TabIndex = 1
        Me.TabDekrety.Text = "Dekrety"
        '
        'ListVDekrety
        '
        Me.ListVDekrety.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNrKonta, Me.CHNazwaKonta, Me.CHZasoby, Me.CHWrKlucza, Me.CHWskaznik, Me.CHKwota})
        Me.ListVDekrety.Dock = System.Windows.Forms.DockStyle.Fill
        ListViewGroup1.Header = "ListViewGroup"
        ListViewGroup1.Name = "ListViewGroup1"
        ListViewGroup2.Header = "ListViewGroup"
        ListViewGroup2.Name = "ListViewGroup2"
        Me.ListVDekrety.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2})
        Me.ListVDekrety.Location = New System.Drawing.Point(3, 3)
        Me.ListVDekrety.MultiSelect = False
        Me.ListVDekrety.Name = "ListVDekrety"
        Me.ListVDekrety.Size = New System.Drawing.Size(740, 255)
        Me.ListVDekrety.TabIndex = 0
        Me.ListVDekrety.UseCompatibleStateImageBehavior = False
        Me.ListVDekrety.View = System.Windows.Forms.View.Details
        '
        'CHNrKonta
        '
        Me.CHNrKonta.Text = "Numer konta"
        Me.CHNrKonta.Width = 95
        '
        'CHNazwaKonta
        '
        Me.CHNazwaKonta.Text = "Nazwa konta"
        Me.CHNazwaKonta.Width = 130
        '
        'CHZasoby
        '
        Me.CHZasoby.Text = "Zasoby"
        Me.CHZasoby.Width = 170
        '
        'CHWrKlucza
        '
        Me.CHWrKlucza.Text = "Wart. klucza"
        Me.CHWrKlucza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWrKlucza.Width = 80
        '
        'CHWskaznik
        '
        Me.CHWskaznik.Text = "Wskaźnik"
        Me.CHWskaznik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWskaznik.Width = 80
        '
        'CHKwota
        '
        Me.CHKwota.Text = "Kwota"
        Me.CHKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHKwota.Width = 80
        '
        'LblCbo
        '
        Me.LblCbo.AutoSize = True
        Me.LblCbo.Location = New System.Drawing.Point(298, 62)
        Me.LblCbo.Name = "LblCbo"
        Me.LblCbo.Size = New System.Drawing.Size(61, 17)
        Me.LblCbo.TabIndex = 24
        Me.LblCbo.Text = "Składnik"
        '
        'CboSkladnikKlucz
        '
        Me.CboSkladnikKlucz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSkladnikKlucz.FormattingEnabled = True
        Me.CboSkladnikKlucz.Items.AddRange(New Object() {"Osiedle-Budynek-Rodzaj lokalu-Koszt", "Osiedle-Budynek-Koszt", "Osiedle-Nieruchomość-Rodzaj lokalu-Koszt", "Osiedle-Nieruchomość-Koszt"})
        Me.CboSkladnikKlucz.Location = New System.Drawing.Point(301, 83)
        Me.CboSkladnikKlucz.Name = "CboSkladnikKlucz"
        Me.CboSkladnikKlucz.Size = New System.Drawing.Size(282, 24)
        Me.CboSkladnikKlucz.TabIndex = 23
        '
        'frmWzorzecKosztow
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(760, 470)
        Me.Name = "frmWzorzecKosztow"
        Me.Text = "Rozksięgowanie kosztów"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxTab.ResumeLayout(False)
        Me.Tab.ResumeLayout(False)
        Me.TabKonta.ResumeLayout(False)
        Me.TabDekrety.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents BtKontoAnal As System.Windows.Forms.Button
    Friend WithEvents TxtKontoAnal As System.Windows.Forms.Label
    Friend WithEvents BtOblicz As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboKlucz As System.Windows.Forms.ComboBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents GBoxTab As System.Windows.Forms.GroupBox
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabKonta As System.Windows.Forms.TabPage
    Friend WithEvents TreeVKonta As System.Windows.Forms.TreeView
    Friend WithEvents TabDekrety As System.Windows.Forms.TabPage
    Friend WithEvents ListVDekrety As System.Windows.Forms.ListView
    Friend WithEvents CHNrKonta As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNazwaKonta As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWrKlucza As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWskaznik As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKwota As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox
    Friend WithEvents CHZasoby As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtPrint As System.Windows.Forms.Button
    Friend WithEvents LblCbo As Label
    Friend WithEvents CboSkladnikKlucz As ComboBox
End Class
