<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmZapisPozycjiSchematuKsST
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmZapisPozycjiSchematuKsST))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.RbStronaMa = New System.Windows.Forms.RadioButton()
        Me.RbStronaWn = New System.Windows.Forms.RadioButton()
        Me.CboRodzajKwoty = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtWskaznik = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtKonto = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtKonto = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(431, 222)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.RbStronaMa)
        Me.GBox.Controls.Add(Me.RbStronaWn)
        Me.GBox.Controls.Add(Me.CboRodzajKwoty)
        Me.GBox.Controls.Add(Me.Label4)
        Me.GBox.Controls.Add(Me.Label3)
        Me.GBox.Controls.Add(Me.TxtWskaznik)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.BtKonto)
        Me.GBox.Controls.Add(Me.TxtKonto)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(431, 222)
        Me.GBox.TabIndex = 3
        Me.GBox.TabStop = False
        '
        'RbStronaMa
        '
        Me.RbStronaMa.AutoSize = True
        Me.RbStronaMa.Location = New System.Drawing.Point(155, 97)
        Me.RbStronaMa.Name = "RbStronaMa"
        Me.RbStronaMa.Size = New System.Drawing.Size(89, 20)
        Me.RbStronaMa.TabIndex = 130
        Me.RbStronaMa.TabStop = True
        Me.RbStronaMa.Text = "Strona Ma"
        Me.RbStronaMa.UseVisualStyleBackColor = True
        '
        'RbStronaWn
        '
        Me.RbStronaWn.AutoSize = True
        Me.RbStronaWn.Location = New System.Drawing.Point(12, 97)
        Me.RbStronaWn.Name = "RbStronaWn"
        Me.RbStronaWn.Size = New System.Drawing.Size(90, 20)
        Me.RbStronaWn.TabIndex = 129
        Me.RbStronaWn.TabStop = True
        Me.RbStronaWn.Text = "Strona Wn"
        Me.RbStronaWn.UseVisualStyleBackColor = True
        '
        'CboRodzajKwoty
        '
        Me.CboRodzajKwoty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajKwoty.Enabled = False
        Me.CboRodzajKwoty.Items.AddRange(New Object() {"Sprzedaż", "Zakup"})
        Me.CboRodzajKwoty.Location = New System.Drawing.Point(12, 163)
        Me.CboRodzajKwoty.Name = "CboRodzajKwoty"
        Me.CboRodzajKwoty.Size = New System.Drawing.Size(252, 24)
        Me.CboRodzajKwoty.TabIndex = 128
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 16)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Kwota"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(267, 142)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "0 < Wskaźnik <= 1"
        '
        'TxtWskaznik
        '
        Me.TxtWskaznik.Location = New System.Drawing.Point(270, 163)
        Me.TxtWskaznik.MaxLength = 8
        Me.TxtWskaznik.Name = "TxtWskaznik"
        Me.TxtWskaznik.Size = New System.Drawing.Size(114, 22)
        Me.TxtWskaznik.TabIndex = 23
        Me.TxtWskaznik.Tag = ""
        Me.TxtWskaznik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 16)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Konto"
        '
        'BtKonto
        '
        Me.BtKonto.ImageIndex = 0
        Me.BtKonto.ImageList = Me.ImgListBt
        Me.BtKonto.Location = New System.Drawing.Point(390, 44)
        Me.BtKonto.Name = "BtKonto"
        Me.BtKonto.Size = New System.Drawing.Size(28, 26)
        Me.BtKonto.TabIndex = 18
        Me.BtKonto.Tag = "KONTO"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'TxtKonto
        '
        Me.TxtKonto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKonto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKonto.Location = New System.Drawing.Point(12, 46)
        Me.TxtKonto.Name = "TxtKonto"
        Me.TxtKonto.Size = New System.Drawing.Size(372, 23)
        Me.TxtKonto.TabIndex = 17
        Me.TxtKonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmZapisPozycjiSchematuKsST
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(431, 259)
        Me.Name = "FrmZapisPozycjiSchematuKsST"
        Me.Text = "Zapis schematu księgowania ST"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtKonto As System.Windows.Forms.Button
    Friend WithEvents TxtKonto As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtWskaznik As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CboRodzajKwoty As System.Windows.Forms.ComboBox
    Friend WithEvents RbStronaMa As System.Windows.Forms.RadioButton
    Friend WithEvents RbStronaWn As System.Windows.Forms.RadioButton
End Class
