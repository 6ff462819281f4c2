<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmMagazyn
    Inherits frmBaseDbItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMagazyn))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.TxtNrKontaVatNaliczony = New System.Windows.Forms.Label()
        Me.BtNrKontaVatNaliczony = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboCenaEwidencyjna = New System.Windows.Forms.ComboBox()
        Me.TxtKonto = New System.Windows.Forms.Label()
        Me.BtKonto = New System.Windows.Forms.Button()
        Me.LblKonto = New System.Windows.Forms.Label()
        Me.ChkOdlegly = New System.Windows.Forms.CheckBox()
        Me.LblSymbol = New System.Windows.Forms.Label()
        Me.TxtSymbol = New System.Windows.Forms.TextBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.TxtNrKontaRozlZakupu = New System.Windows.Forms.Label()
        Me.BtNrKontaRozlZakupu = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(539, 397)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtNrKontaRozlZakupu)
        Me.GBox.Controls.Add(Me.BtNrKontaRozlZakupu)
        Me.GBox.Controls.Add(Me.Label4)
        Me.GBox.Controls.Add(Me.TxtNrKontaVatNaliczony)
        Me.GBox.Controls.Add(Me.BtNrKontaVatNaliczony)
        Me.GBox.Controls.Add(Me.Label3)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.CboCenaEwidencyjna)
        Me.GBox.Controls.Add(Me.TxtKonto)
        Me.GBox.Controls.Add(Me.BtKonto)
        Me.GBox.Controls.Add(Me.LblKonto)
        Me.GBox.Controls.Add(Me.ChkOdlegly)
        Me.GBox.Controls.Add(Me.LblSymbol)
        Me.GBox.Controls.Add(Me.TxtSymbol)
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(539, 397)
        Me.GBox.TabIndex = 104
        Me.GBox.TabStop = False
        '
        'TxtNrKontaVatNaliczony
        '
        Me.TxtNrKontaVatNaliczony.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNrKontaVatNaliczony.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNrKontaVatNaliczony.Location = New System.Drawing.Point(19, 304)
        Me.TxtNrKontaVatNaliczony.Name = "TxtNrKontaVatNaliczony"
        Me.TxtNrKontaVatNaliczony.Size = New System.Drawing.Size(424, 22)
        Me.TxtNrKontaVatNaliczony.TabIndex = 30
        Me.TxtNrKontaVatNaliczony.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtNrKontaVatNaliczony
        '
        Me.BtNrKontaVatNaliczony.ImageIndex = 0
        Me.BtNrKontaVatNaliczony.ImageList = Me.ImgListBt
        Me.BtNrKontaVatNaliczony.Location = New System.Drawing.Point(449, 303)
        Me.BtNrKontaVatNaliczony.Name = "BtNrKontaVatNaliczony"
        Me.BtNrKontaVatNaliczony.Size = New System.Drawing.Size(29, 26)
        Me.BtNrKontaVatNaliczony.TabIndex = 29
        Me.BtNrKontaVatNaliczony.TabStop = False
        Me.BtNrKontaVatNaliczony.Tag = ""
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "SendMail.ico")
        Me.ImgListBt.Images.SetKeyName(2, "Print16.ico")
        Me.ImgListBt.Images.SetKeyName(3, "NewZapis.ico")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 281)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(272, 19)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Konto księgowe vat naliczony"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 17)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Ewidencja wg cen"
        '
        'CboCenaEwidencyjna
        '
        Me.CboCenaEwidencyjna.FormattingEnabled = True
        Me.CboCenaEwidencyjna.Location = New System.Drawing.Point(19, 105)
        Me.CboCenaEwidencyjna.Name = "CboCenaEwidencyjna"
        Me.CboCenaEwidencyjna.Size = New System.Drawing.Size(423, 24)
        Me.CboCenaEwidencyjna.TabIndex = 26
        '
        'TxtKonto
        '
        Me.TxtKonto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKonto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtKonto.Location = New System.Drawing.Point(19, 171)
        Me.TxtKonto.Name = "TxtKonto"
        Me.TxtKonto.Size = New System.Drawing.Size(424, 22)
        Me.TxtKonto.TabIndex = 24
        Me.TxtKonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtKonto
        '
        Me.BtKonto.ImageIndex = 0
        Me.BtKonto.ImageList = Me.ImgListBt
        Me.BtKonto.Location = New System.Drawing.Point(449, 170)
        Me.BtKonto.Name = "BtKonto"
        Me.BtKonto.Size = New System.Drawing.Size(29, 26)
        Me.BtKonto.TabIndex = 23
        Me.BtKonto.TabStop = False
        Me.BtKonto.Tag = ""
        '
        'LblKonto
        '
        Me.LblKonto.Location = New System.Drawing.Point(16, 148)
        Me.LblKonto.Name = "LblKonto"
        Me.LblKonto.Size = New System.Drawing.Size(272, 19)
        Me.LblKonto.TabIndex = 22
        Me.LblKonto.Text = "Konto księgowe materiały / towary"
        Me.LblKonto.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ChkOdlegly
        '
        Me.ChkOdlegly.AutoSize = True
        Me.ChkOdlegly.Location = New System.Drawing.Point(19, 349)
        Me.ChkOdlegly.Name = "ChkOdlegly"
        Me.ChkOdlegly.Size = New System.Drawing.Size(334, 21)
        Me.ChkOdlegly.TabIndex = 20
        Me.ChkOdlegly.Text = "Magazyn odległy (z ewidencją w innej lokalizacji)"
        Me.ChkOdlegly.UseVisualStyleBackColor = True
        '
        'LblSymbol
        '
        Me.LblSymbol.Location = New System.Drawing.Point(16, 14)
        Me.LblSymbol.Name = "LblSymbol"
        Me.LblSymbol.Size = New System.Drawing.Size(62, 23)
        Me.LblSymbol.TabIndex = 19
        Me.LblSymbol.Text = "Symbol"
        Me.LblSymbol.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtSymbol
        '
        Me.TxtSymbol.Location = New System.Drawing.Point(19, 42)
        Me.TxtSymbol.MaxLength = 5
        Me.TxtSymbol.Name = "TxtSymbol"
        Me.TxtSymbol.Size = New System.Drawing.Size(58, 22)
        Me.TxtSymbol.TabIndex = 18
        Me.TxtSymbol.Tag = ""
        '
        'LblSort
        '
        Me.LblSort.Location = New System.Drawing.Point(449, 17)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(71, 21)
        Me.LblSort.TabIndex = 5
        Me.LblSort.Text = "Kolejność"
        Me.LblSort.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(449, 42)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(71, 22)
        Me.TxtSort.TabIndex = 1
        Me.TxtSort.Tag = ""
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(80, 18)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 19)
        Me.LblNazwa.TabIndex = 1
        Me.LblNazwa.Text = "Nazwa"
        Me.LblNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(83, 42)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(360, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'TxtNrKontaRozlZakupu
        '
        Me.TxtNrKontaRozlZakupu.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNrKontaRozlZakupu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNrKontaRozlZakupu.Location = New System.Drawing.Point(19, 239)
        Me.TxtNrKontaRozlZakupu.Name = "TxtNrKontaRozlZakupu"
        Me.TxtNrKontaRozlZakupu.Size = New System.Drawing.Size(424, 22)
        Me.TxtNrKontaRozlZakupu.TabIndex = 33
        Me.TxtNrKontaRozlZakupu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtNrKontaRozlZakupu
        '
        Me.BtNrKontaRozlZakupu.ImageIndex = 0
        Me.BtNrKontaRozlZakupu.ImageList = Me.ImgListBt
        Me.BtNrKontaRozlZakupu.Location = New System.Drawing.Point(449, 238)
        Me.BtNrKontaRozlZakupu.Name = "BtNrKontaRozlZakupu"
        Me.BtNrKontaRozlZakupu.Size = New System.Drawing.Size(29, 26)
        Me.BtNrKontaRozlZakupu.TabIndex = 32
        Me.BtNrKontaRozlZakupu.TabStop = False
        Me.BtNrKontaRozlZakupu.Tag = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(272, 19)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Konto księgowe rozliczenie zakupu"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'frmMagazyn
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(539, 434)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMagazyn"
        Me.Text = "Magazyn"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As GroupBox
    Friend WithEvents LblSort As Label
    Friend WithEvents TxtSort As TextBox
    Friend WithEvents LblNazwa As Label
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents LblSymbol As Label
    Friend WithEvents TxtSymbol As TextBox
    Friend WithEvents ChkOdlegly As CheckBox
    Friend WithEvents LblKonto As Label
    Friend WithEvents ImgListBt As ImageList
    Friend WithEvents BtKonto As Button
    Friend WithEvents TxtKonto As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents CboCenaEwidencyjna As ComboBox
    Friend WithEvents TxtNrKontaVatNaliczony As Label
    Friend WithEvents BtNrKontaVatNaliczony As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtNrKontaRozlZakupu As Label
    Friend WithEvents BtNrKontaRozlZakupu As Button
    Friend WithEvents Label4 As Label
End Class
