<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsterka
    Inherits torlerel.frmBaseDbItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsterka))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtWprowadzil = New System.Windows.Forms.TextBox()
        Me.LblIloscGodzin = New System.Windows.Forms.Label()
        Me.TxtIloscGodzin = New System.Windows.Forms.TextBox()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.CboStatus = New System.Windows.Forms.ComboBox()
        Me.LblOpisUsun = New System.Windows.Forms.Label()
        Me.TxtOpisUsun = New System.Windows.Forms.TextBox()
        Me.BtWykonawca = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.LblWykonawca = New System.Windows.Forms.Label()
        Me.TxtWykonawca = New System.Windows.Forms.TextBox()
        Me.LblDataUsun = New System.Windows.Forms.Label()
        Me.DtDataUsun = New torlerel.PVDtPicker()
        Me.LblOpisZgl = New System.Windows.Forms.Label()
        Me.TxtOpisZgl = New System.Windows.Forms.TextBox()
        Me.LblOsobaZgl = New System.Windows.Forms.Label()
        Me.TxtOsobaZgl = New System.Windows.Forms.TextBox()
        Me.LblDataZgl = New System.Windows.Forms.Label()
        Me.DtDataZgl = New torlerel.PVDtPicker()
        Me.BtZasoby = New System.Windows.Forms.Button()
        Me.LblTypUsterki = New System.Windows.Forms.Label()
        Me.CboTypUsterki = New System.Windows.Forms.ComboBox()
        Me.LblBudynekLokal = New System.Windows.Forms.Label()
        Me.TxtBudynekLokal = New System.Windows.Forms.TextBox()
        Me.Tab = New System.Windows.Forms.TabControl()
        Me.TabZgloszenie = New System.Windows.Forms.TabPage()
        Me.TabRealizacja = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtOpisZglDod = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtOpisUsunDod = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabZgloszenie.SuspendLayout()
        Me.TabRealizacja.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.Tab)
        Me.PanelFill.Size = New System.Drawing.Size(763, 668)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.Label2)
        Me.GBox.Controls.Add(Me.TxtOpisZglDod)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.TxtWykonawca)
        Me.GBox.Controls.Add(Me.LblWykonawca)
        Me.GBox.Controls.Add(Me.TxtWprowadzil)
        Me.GBox.Controls.Add(Me.BtWykonawca)
        Me.GBox.Controls.Add(Me.LblOpisZgl)
        Me.GBox.Controls.Add(Me.TxtOpisZgl)
        Me.GBox.Controls.Add(Me.LblOsobaZgl)
        Me.GBox.Controls.Add(Me.TxtOsobaZgl)
        Me.GBox.Controls.Add(Me.LblDataZgl)
        Me.GBox.Controls.Add(Me.DtDataZgl)
        Me.GBox.Controls.Add(Me.BtZasoby)
        Me.GBox.Controls.Add(Me.LblTypUsterki)
        Me.GBox.Controls.Add(Me.CboTypUsterki)
        Me.GBox.Controls.Add(Me.LblBudynekLokal)
        Me.GBox.Controls.Add(Me.TxtBudynekLokal)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(3, 3)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(749, 633)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 564)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 17)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Przyjmujący zgłoszenie"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtWprowadzil
        '
        Me.TxtWprowadzil.Enabled = False
        Me.TxtWprowadzil.Location = New System.Drawing.Point(6, 587)
        Me.TxtWprowadzil.MaxLength = 200
        Me.TxtWprowadzil.Name = "TxtWprowadzil"
        Me.TxtWprowadzil.Size = New System.Drawing.Size(735, 22)
        Me.TxtWprowadzil.TabIndex = 40
        Me.TxtWprowadzil.Tag = ""
        '
        'LblIloscGodzin
        '
        Me.LblIloscGodzin.AutoSize = True
        Me.LblIloscGodzin.Location = New System.Drawing.Point(356, 15)
        Me.LblIloscGodzin.Name = "LblIloscGodzin"
        Me.LblIloscGodzin.Size = New System.Drawing.Size(82, 17)
        Me.LblIloscGodzin.TabIndex = 39
        Me.LblIloscGodzin.Text = "Ilość godzin"
        Me.LblIloscGodzin.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtIloscGodzin
        '
        Me.TxtIloscGodzin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtIloscGodzin.Location = New System.Drawing.Point(356, 38)
        Me.TxtIloscGodzin.MaxLength = 30
        Me.TxtIloscGodzin.Name = "TxtIloscGodzin"
        Me.TxtIloscGodzin.Size = New System.Drawing.Size(102, 23)
        Me.TxtIloscGodzin.TabIndex = 11
        Me.TxtIloscGodzin.Tag = ""
        Me.TxtIloscGodzin.Text = "0,00"
        Me.TxtIloscGodzin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblStatus
        '
        Me.LblStatus.AutoSize = True
        Me.LblStatus.Location = New System.Drawing.Point(6, 17)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(48, 17)
        Me.LblStatus.TabIndex = 38
        Me.LblStatus.Text = "Status"
        Me.LblStatus.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboStatus
        '
        Me.CboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatus.Location = New System.Drawing.Point(6, 39)
        Me.CboStatus.Name = "CboStatus"
        Me.CboStatus.Size = New System.Drawing.Size(169, 24)
        Me.CboStatus.TabIndex = 9
        '
        'LblOpisUsun
        '
        Me.LblOpisUsun.AutoSize = True
        Me.LblOpisUsun.Location = New System.Drawing.Point(3, 86)
        Me.LblOpisUsun.Name = "LblOpisUsun"
        Me.LblOpisUsun.Size = New System.Drawing.Size(133, 17)
        Me.LblOpisUsun.TabIndex = 35
        Me.LblOpisUsun.Text = "Krótki opis realizacji"
        Me.LblOpisUsun.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtOpisUsun
        '
        Me.TxtOpisUsun.Location = New System.Drawing.Point(6, 109)
        Me.TxtOpisUsun.MaxLength = 255
        Me.TxtOpisUsun.Name = "TxtOpisUsun"
        Me.TxtOpisUsun.Size = New System.Drawing.Size(735, 22)
        Me.TxtOpisUsun.TabIndex = 10
        Me.TxtOpisUsun.Tag = ""
        '
        'BtWykonawca
        '
        Me.BtWykonawca.ImageIndex = 0
        Me.BtWykonawca.ImageList = Me.ImgListBt
        Me.BtWykonawca.Location = New System.Drawing.Point(717, 155)
        Me.BtWykonawca.Name = "BtWykonawca"
        Me.BtWykonawca.Size = New System.Drawing.Size(24, 23)
        Me.BtWykonawca.TabIndex = 8
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'LblWykonawca
        '
        Me.LblWykonawca.AutoSize = True
        Me.LblWykonawca.Location = New System.Drawing.Point(6, 133)
        Me.LblWykonawca.Name = "LblWykonawca"
        Me.LblWykonawca.Size = New System.Drawing.Size(83, 17)
        Me.LblWykonawca.TabIndex = 31
        Me.LblWykonawca.Text = "Wykonawca"
        Me.LblWykonawca.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtWykonawca
        '
        Me.TxtWykonawca.Enabled = False
        Me.TxtWykonawca.Location = New System.Drawing.Point(6, 155)
        Me.TxtWykonawca.MaxLength = 200
        Me.TxtWykonawca.Name = "TxtWykonawca"
        Me.TxtWykonawca.Size = New System.Drawing.Size(705, 22)
        Me.TxtWykonawca.TabIndex = 7
        Me.TxtWykonawca.Tag = ""
        '
        'LblDataUsun
        '
        Me.LblDataUsun.AutoSize = True
        Me.LblDataUsun.Location = New System.Drawing.Point(178, 18)
        Me.LblDataUsun.Name = "LblDataUsun"
        Me.LblDataUsun.Size = New System.Drawing.Size(97, 17)
        Me.LblDataUsun.TabIndex = 29
        Me.LblDataUsun.Text = "Data realizacji"
        Me.LblDataUsun.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataUsun
        '
        Me.DtDataUsun.CustomFormat = "yyyy-MM-dd"
        Me.DtDataUsun.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataUsun.Location = New System.Drawing.Point(181, 40)
        Me.DtDataUsun.Name = "DtDataUsun"
        Me.DtDataUsun.Size = New System.Drawing.Size(169, 22)
        Me.DtDataUsun.TabIndex = 6
        Me.DtDataUsun.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblOpisZgl
        '
        Me.LblOpisZgl.AutoSize = True
        Me.LblOpisZgl.Location = New System.Drawing.Point(3, 196)
        Me.LblOpisZgl.Name = "LblOpisZgl"
        Me.LblOpisZgl.Size = New System.Drawing.Size(145, 17)
        Me.LblOpisZgl.TabIndex = 27
        Me.LblOpisZgl.Text = "Krótki opis zgłoszenia"
        Me.LblOpisZgl.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtOpisZgl
        '
        Me.TxtOpisZgl.Location = New System.Drawing.Point(6, 218)
        Me.TxtOpisZgl.MaxLength = 255
        Me.TxtOpisZgl.Name = "TxtOpisZgl"
        Me.TxtOpisZgl.Size = New System.Drawing.Size(735, 22)
        Me.TxtOpisZgl.TabIndex = 5
        Me.TxtOpisZgl.Tag = ""
        '
        'LblOsobaZgl
        '
        Me.LblOsobaZgl.AutoSize = True
        Me.LblOsobaZgl.Location = New System.Drawing.Point(181, 75)
        Me.LblOsobaZgl.Name = "LblOsobaZgl"
        Me.LblOsobaZgl.Size = New System.Drawing.Size(128, 17)
        Me.LblOsobaZgl.TabIndex = 25
        Me.LblOsobaZgl.Text = "Osoba zgłaszająca"
        Me.LblOsobaZgl.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtOsobaZgl
        '
        Me.TxtOsobaZgl.Location = New System.Drawing.Point(184, 98)
        Me.TxtOsobaZgl.MaxLength = 200
        Me.TxtOsobaZgl.Name = "TxtOsobaZgl"
        Me.TxtOsobaZgl.Size = New System.Drawing.Size(557, 22)
        Me.TxtOsobaZgl.TabIndex = 4
        Me.TxtOsobaZgl.Tag = ""
        '
        'LblDataZgl
        '
        Me.LblDataZgl.AutoSize = True
        Me.LblDataZgl.Location = New System.Drawing.Point(3, 75)
        Me.LblDataZgl.Name = "LblDataZgl"
        Me.LblDataZgl.Size = New System.Drawing.Size(109, 17)
        Me.LblDataZgl.TabIndex = 23
        Me.LblDataZgl.Text = "Data zgłoszenia"
        Me.LblDataZgl.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataZgl
        '
        Me.DtDataZgl.CustomFormat = "yyyy-MM-dd"
        Me.DtDataZgl.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataZgl.Location = New System.Drawing.Point(6, 98)
        Me.DtDataZgl.Name = "DtDataZgl"
        Me.DtDataZgl.Size = New System.Drawing.Size(169, 22)
        Me.DtDataZgl.TabIndex = 3
        Me.DtDataZgl.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'BtZasoby
        '
        Me.BtZasoby.ImageIndex = 0
        Me.BtZasoby.ImageList = Me.ImgListBt
        Me.BtZasoby.Location = New System.Drawing.Point(717, 39)
        Me.BtZasoby.Name = "BtZasoby"
        Me.BtZasoby.Size = New System.Drawing.Size(24, 24)
        Me.BtZasoby.TabIndex = 2
        '
        'LblTypUsterki
        '
        Me.LblTypUsterki.AutoSize = True
        Me.LblTypUsterki.Location = New System.Drawing.Point(3, 18)
        Me.LblTypUsterki.Name = "LblTypUsterki"
        Me.LblTypUsterki.Size = New System.Drawing.Size(98, 17)
        Me.LblTypUsterki.TabIndex = 17
        Me.LblTypUsterki.Text = "Rodzaj usterki"
        Me.LblTypUsterki.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboTypUsterki
        '
        Me.CboTypUsterki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypUsterki.Location = New System.Drawing.Point(6, 40)
        Me.CboTypUsterki.Name = "CboTypUsterki"
        Me.CboTypUsterki.Size = New System.Drawing.Size(169, 24)
        Me.CboTypUsterki.TabIndex = 0
        '
        'LblBudynekLokal
        '
        Me.LblBudynekLokal.AutoSize = True
        Me.LblBudynekLokal.Location = New System.Drawing.Point(178, 18)
        Me.LblBudynekLokal.Name = "LblBudynekLokal"
        Me.LblBudynekLokal.Size = New System.Drawing.Size(78, 17)
        Me.LblBudynekLokal.TabIndex = 16
        Me.LblBudynekLokal.Text = "Lokalizacja"
        Me.LblBudynekLokal.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtBudynekLokal
        '
        Me.TxtBudynekLokal.Enabled = False
        Me.TxtBudynekLokal.Location = New System.Drawing.Point(181, 40)
        Me.TxtBudynekLokal.MaxLength = 200
        Me.TxtBudynekLokal.Name = "TxtBudynekLokal"
        Me.TxtBudynekLokal.Size = New System.Drawing.Size(530, 22)
        Me.TxtBudynekLokal.TabIndex = 1
        Me.TxtBudynekLokal.Tag = ""
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabZgloszenie)
        Me.Tab.Controls.Add(Me.TabRealizacja)
        Me.Tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab.Location = New System.Drawing.Point(0, 0)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(763, 668)
        Me.Tab.TabIndex = 1
        '
        'TabZgloszenie
        '
        Me.TabZgloszenie.Controls.Add(Me.GBox)
        Me.TabZgloszenie.Location = New System.Drawing.Point(4, 25)
        Me.TabZgloszenie.Name = "TabZgloszenie"
        Me.TabZgloszenie.Padding = New System.Windows.Forms.Padding(3)
        Me.TabZgloszenie.Size = New System.Drawing.Size(755, 639)
        Me.TabZgloszenie.TabIndex = 0
        Me.TabZgloszenie.Text = "Zgłoszenie"
        Me.TabZgloszenie.UseVisualStyleBackColor = True
        '
        'TabRealizacja
        '
        Me.TabRealizacja.Controls.Add(Me.GroupBox1)
        Me.TabRealizacja.Location = New System.Drawing.Point(4, 25)
        Me.TabRealizacja.Name = "TabRealizacja"
        Me.TabRealizacja.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRealizacja.Size = New System.Drawing.Size(755, 639)
        Me.TabRealizacja.TabIndex = 1
        Me.TabRealizacja.Text = "Realizacja"
        Me.TabRealizacja.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtOpisUsunDod)
        Me.GroupBox1.Controls.Add(Me.TxtOpisUsun)
        Me.GroupBox1.Controls.Add(Me.DtDataUsun)
        Me.GroupBox1.Controls.Add(Me.LblIloscGodzin)
        Me.GroupBox1.Controls.Add(Me.LblDataUsun)
        Me.GroupBox1.Controls.Add(Me.LblOpisUsun)
        Me.GroupBox1.Controls.Add(Me.TxtIloscGodzin)
        Me.GroupBox1.Controls.Add(Me.CboStatus)
        Me.GroupBox1.Controls.Add(Me.LblStatus)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(749, 633)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'TxtOpisZglDod
        '
        Me.TxtOpisZglDod.AcceptsReturn = True
        Me.TxtOpisZglDod.AcceptsTab = True
        Me.TxtOpisZglDod.Location = New System.Drawing.Point(6, 275)
        Me.TxtOpisZglDod.MaxLength = 255
        Me.TxtOpisZglDod.Multiline = True
        Me.TxtOpisZglDod.Name = "TxtOpisZglDod"
        Me.TxtOpisZglDod.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtOpisZglDod.Size = New System.Drawing.Size(735, 273)
        Me.TxtOpisZglDod.TabIndex = 42
        Me.TxtOpisZglDod.Tag = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 253)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(178, 17)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Dodatkowy opis zgłoszenia"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtOpisUsunDod
        '
        Me.TxtOpisUsunDod.AcceptsReturn = True
        Me.TxtOpisUsunDod.AcceptsTab = True
        Me.TxtOpisUsunDod.Location = New System.Drawing.Point(6, 175)
        Me.TxtOpisUsunDod.MaxLength = 255
        Me.TxtOpisUsunDod.Multiline = True
        Me.TxtOpisUsunDod.Name = "TxtOpisUsunDod"
        Me.TxtOpisUsunDod.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtOpisUsunDod.Size = New System.Drawing.Size(735, 452)
        Me.TxtOpisUsunDod.TabIndex = 43
        Me.TxtOpisUsunDod.Tag = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(166, 17)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Dodatkowy opis realizacji"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'frmUsterka
        '
        Me.ClientSize = New System.Drawing.Size(763, 705)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUsterka"
        Me.Text = "Usterka"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.TabZgloszenie.ResumeLayout(False)
        Me.TabRealizacja.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblTypUsterki As System.Windows.Forms.Label
    Friend WithEvents CboTypUsterki As System.Windows.Forms.ComboBox
    Friend WithEvents LblBudynekLokal As System.Windows.Forms.Label
    Friend WithEvents TxtBudynekLokal As System.Windows.Forms.TextBox
    Friend WithEvents BtZasoby As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents LblOsobaZgl As System.Windows.Forms.Label
    Friend WithEvents TxtOsobaZgl As System.Windows.Forms.TextBox
    Friend WithEvents LblDataZgl As System.Windows.Forms.Label
    Friend WithEvents DtDataZgl As PVDtPicker
    Friend WithEvents LblOpisZgl As System.Windows.Forms.Label
    Friend WithEvents TxtOpisZgl As System.Windows.Forms.TextBox
    Friend WithEvents BtWykonawca As System.Windows.Forms.Button
    Friend WithEvents LblWykonawca As System.Windows.Forms.Label
    Friend WithEvents TxtWykonawca As System.Windows.Forms.TextBox
    Friend WithEvents LblDataUsun As System.Windows.Forms.Label
    Friend WithEvents DtDataUsun As PVDtPicker
    Friend WithEvents LblOpisUsun As System.Windows.Forms.Label
    Friend WithEvents TxtOpisUsun As System.Windows.Forms.TextBox
    Friend WithEvents LblIloscGodzin As System.Windows.Forms.Label
    Friend WithEvents TxtIloscGodzin As System.Windows.Forms.TextBox
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents CboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtWprowadzil As TextBox
    Friend WithEvents Tab As TabControl
    Friend WithEvents TabZgloszenie As TabPage
    Friend WithEvents TabRealizacja As TabPage
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtOpisZglDod As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtOpisUsunDod As TextBox
End Class
