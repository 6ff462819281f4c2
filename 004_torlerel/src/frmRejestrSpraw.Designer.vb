<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRejestrSpraw
    Inherits torlerel.frmBaseDbItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRejestrSpraw))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.BtKatalog = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtKatalogPlikow = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboTyp = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtSymbol = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(532, 249)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.BtKatalog)
        Me.GBox01.Controls.Add(Me.Label4)
        Me.GBox01.Controls.Add(Me.TxtKatalogPlikow)
        Me.GBox01.Controls.Add(Me.Label3)
        Me.GBox01.Controls.Add(Me.CboTyp)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.TxtNazwa)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.TxtSymbol)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(532, 249)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'BtKatalog
        '
        Me.BtKatalog.ImageIndex = 0
        Me.BtKatalog.ImageList = Me.ImgListBt
        Me.BtKatalog.Location = New System.Drawing.Point(492, 193)
        Me.BtKatalog.Name = "BtKatalog"
        Me.BtKatalog.Size = New System.Drawing.Size(29, 26)
        Me.BtKatalog.TabIndex = 8
        Me.BtKatalog.Tag = ""
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "Delete16.ico")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 175)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(389, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Katalog plików (dla każdego rejestru wskaż odrębny katalog)"
        '
        'TxtKatalogPlikow
        '
        Me.TxtKatalogPlikow.Enabled = False
        Me.TxtKatalogPlikow.Location = New System.Drawing.Point(12, 195)
        Me.TxtKatalogPlikow.Name = "TxtKatalogPlikow"
        Me.TxtKatalogPlikow.Size = New System.Drawing.Size(474, 22)
        Me.TxtKatalogPlikow.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Typ"
        '
        'CboTyp
        '
        Me.CboTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTyp.FormattingEnabled = True
        Me.CboTyp.Location = New System.Drawing.Point(12, 124)
        Me.CboTyp.Name = "CboTyp"
        Me.CboTyp.Size = New System.Drawing.Size(509, 24)
        Me.CboTyp.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(115, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(118, 54)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(403, 22)
        Me.TxtNazwa.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Symbol"
        '
        'TxtSymbol
        '
        Me.TxtSymbol.Location = New System.Drawing.Point(12, 54)
        Me.TxtSymbol.MaxLength = 4
        Me.TxtSymbol.Name = "TxtSymbol"
        Me.TxtSymbol.Size = New System.Drawing.Size(100, 22)
        Me.TxtSymbol.TabIndex = 0
        '
        'frmRejestrSpraw
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(532, 286)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRejestrSpraw"
        Me.Text = "Rejestr spraw"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboTyp As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtKatalogPlikow As System.Windows.Forms.TextBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents BtKatalog As System.Windows.Forms.Button
End Class
