<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPodgrupaST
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPodgrupaST))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.LblGrupa = New System.Windows.Forms.Label()
        Me.CboGrupa = New System.Windows.Forms.ComboBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(439, 163)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblGrupa)
        Me.GBox.Controls.Add(Me.CboGrupa)
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(439, 163)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'LblGrupa
        '
        Me.LblGrupa.AutoSize = True
        Me.LblGrupa.Location = New System.Drawing.Point(12, 78)
        Me.LblGrupa.Name = "LblGrupa"
        Me.LblGrupa.Size = New System.Drawing.Size(44, 16)
        Me.LblGrupa.TabIndex = 13
        Me.LblGrupa.Text = "Grupa"
        '
        'CboGrupa
        '
        Me.CboGrupa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboGrupa.Location = New System.Drawing.Point(12, 100)
        Me.CboGrupa.Name = "CboGrupa"
        Me.CboGrupa.Size = New System.Drawing.Size(412, 24)
        Me.CboGrupa.TabIndex = 2
        '
        'LblSort
        '
        Me.LblSort.AutoSize = True
        Me.LblSort.Location = New System.Drawing.Point(368, 16)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(66, 16)
        Me.LblSort.TabIndex = 11
        Me.LblSort.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(368, 39)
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
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 39)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(344, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'FrmPodgrupaST
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(439, 200)
        Me.Name = "FrmPodgrupaST"
        Me.Text = "Podgrupa ST"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As GroupBox
    Friend WithEvents LblGrupa As Label
    Friend WithEvents CboGrupa As ComboBox
    Friend WithEvents LblSort As Label
    Friend WithEvents TxtSort As TextBox
    Friend WithEvents LblNazwa As Label
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents ImgListBt As ImageList
End Class
