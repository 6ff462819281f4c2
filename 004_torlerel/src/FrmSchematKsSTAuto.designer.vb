<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSchematKsSTAuto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSchematKsSTAuto))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.BtNrKontaRozlZakupu = New System.Windows.Forms.Button()
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.BtDelNrKontaPozKosztyOper = New System.Windows.Forms.Button()
        Me.BtDelNrKontaPozPrzychOper = New System.Windows.Forms.Button()
        Me.BtDelNrKontaKoszty5XX = New System.Windows.Forms.Button()
        Me.BtDelNrKontaKoszty490 = New System.Windows.Forms.Button()
        Me.BtDelNrKontaKoszty4XX = New System.Windows.Forms.Button()
        Me.BtDelNrKontaUmorzenia = New System.Windows.Forms.Button()
        Me.BtDelNrKontaSTWBudowie = New System.Windows.Forms.Button()
        Me.BtDelNrKontaST = New System.Windows.Forms.Button()
        Me.BtDelNrKontaRozlZakupu = New System.Windows.Forms.Button()
        Me.TxtNrKontaPozKosztyOper = New System.Windows.Forms.Label()
        Me.BtNrKontaPozKosztyOper = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtNrKontaPozPrzychOper = New System.Windows.Forms.Label()
        Me.BtNrKontaPozPrzychOper = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtTresc = New System.Windows.Forms.TextBox()
        Me.TxtNrKontaKoszty5XX = New System.Windows.Forms.Label()
        Me.BtNrKontaKoszty5XX = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtNrKontaKoszty490 = New System.Windows.Forms.Label()
        Me.BtNrKontaKoszty490 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtNrKontaKoszty4XX = New System.Windows.Forms.Label()
        Me.BtNrKontaKoszty4XX = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtNrKontaUmorzenia = New System.Windows.Forms.Label()
        Me.BtNrKontaUmorzenia = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtNrKontaSTWBudowie = New System.Windows.Forms.Label()
        Me.BtNrKontaWBudowie = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtNrKontaST = New System.Windows.Forms.Label()
        Me.BtNrKontaST = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtNrKontaRozlZakupu = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(664, 707)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nr konta - rozliczenie zakupu"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "Delete16.ico")
        '
        'BtNrKontaRozlZakupu
        '
        Me.BtNrKontaRozlZakupu.ImageIndex = 0
        Me.BtNrKontaRozlZakupu.ImageList = Me.ImgListBt
        Me.BtNrKontaRozlZakupu.Location = New System.Drawing.Point(573, 150)
        Me.BtNrKontaRozlZakupu.Name = "BtNrKontaRozlZakupu"
        Me.BtNrKontaRozlZakupu.Size = New System.Drawing.Size(28, 26)
        Me.BtNrKontaRozlZakupu.TabIndex = 11
        Me.BtNrKontaRozlZakupu.Tag = "NRKONTAROZLZAKUPU"
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.Label2)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.BtDelNrKontaPozKosztyOper)
        Me.GBox.Controls.Add(Me.BtDelNrKontaPozPrzychOper)
        Me.GBox.Controls.Add(Me.BtDelNrKontaKoszty5XX)
        Me.GBox.Controls.Add(Me.BtDelNrKontaKoszty490)
        Me.GBox.Controls.Add(Me.BtDelNrKontaKoszty4XX)
        Me.GBox.Controls.Add(Me.BtDelNrKontaUmorzenia)
        Me.GBox.Controls.Add(Me.BtDelNrKontaSTWBudowie)
        Me.GBox.Controls.Add(Me.BtDelNrKontaST)
        Me.GBox.Controls.Add(Me.BtDelNrKontaRozlZakupu)
        Me.GBox.Controls.Add(Me.TxtNrKontaPozKosztyOper)
        Me.GBox.Controls.Add(Me.BtNrKontaPozKosztyOper)
        Me.GBox.Controls.Add(Me.Label19)
        Me.GBox.Controls.Add(Me.TxtNrKontaPozPrzychOper)
        Me.GBox.Controls.Add(Me.BtNrKontaPozPrzychOper)
        Me.GBox.Controls.Add(Me.Label17)
        Me.GBox.Controls.Add(Me.Label15)
        Me.GBox.Controls.Add(Me.TxtTresc)
        Me.GBox.Controls.Add(Me.TxtNrKontaKoszty5XX)
        Me.GBox.Controls.Add(Me.BtNrKontaKoszty5XX)
        Me.GBox.Controls.Add(Me.Label14)
        Me.GBox.Controls.Add(Me.TxtNrKontaKoszty490)
        Me.GBox.Controls.Add(Me.BtNrKontaKoszty490)
        Me.GBox.Controls.Add(Me.Label12)
        Me.GBox.Controls.Add(Me.TxtNrKontaKoszty4XX)
        Me.GBox.Controls.Add(Me.BtNrKontaKoszty4XX)
        Me.GBox.Controls.Add(Me.Label10)
        Me.GBox.Controls.Add(Me.TxtNrKontaUmorzenia)
        Me.GBox.Controls.Add(Me.BtNrKontaUmorzenia)
        Me.GBox.Controls.Add(Me.Label8)
        Me.GBox.Controls.Add(Me.TxtNrKontaSTWBudowie)
        Me.GBox.Controls.Add(Me.BtNrKontaWBudowie)
        Me.GBox.Controls.Add(Me.Label6)
        Me.GBox.Controls.Add(Me.TxtNrKontaST)
        Me.GBox.Controls.Add(Me.BtNrKontaST)
        Me.GBox.Controls.Add(Me.Label4)
        Me.GBox.Controls.Add(Me.TxtNrKontaRozlZakupu)
        Me.GBox.Controls.Add(Me.BtNrKontaRozlZakupu)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(664, 707)
        Me.GBox.TabIndex = 12
        Me.GBox.TabStop = False
        '
        'BtDelNrKontaPozKosztyOper
        '
        Me.BtDelNrKontaPozKosztyOper.Image = CType(resources.GetObject("BtDelNrKontaPozKosztyOper.Image"), System.Drawing.Image)
        Me.BtDelNrKontaPozKosztyOper.Location = New System.Drawing.Point(616, 657)
        Me.BtDelNrKontaPozKosztyOper.Name = "BtDelNrKontaPozKosztyOper"
        Me.BtDelNrKontaPozKosztyOper.Size = New System.Drawing.Size(28, 26)
        Me.BtDelNrKontaPozKosztyOper.TabIndex = 47
        Me.BtDelNrKontaPozKosztyOper.Tag = "DELNRKONTAPOZKOSZTYOPER"
        '
        'BtDelNrKontaPozPrzychOper
        '
        Me.BtDelNrKontaPozPrzychOper.Image = CType(resources.GetObject("BtDelNrKontaPozPrzychOper.Image"), System.Drawing.Image)
        Me.BtDelNrKontaPozPrzychOper.Location = New System.Drawing.Point(616, 593)
        Me.BtDelNrKontaPozPrzychOper.Name = "BtDelNrKontaPozPrzychOper"
        Me.BtDelNrKontaPozPrzychOper.Size = New System.Drawing.Size(28, 26)
        Me.BtDelNrKontaPozPrzychOper.TabIndex = 46
        Me.BtDelNrKontaPozPrzychOper.Tag = "DELNRKONTAPOZPRZYCHOPER"
        '
        'BtDelNrKontaKoszty5XX
        '
        Me.BtDelNrKontaKoszty5XX.Image = CType(resources.GetObject("BtDelNrKontaKoszty5XX.Image"), System.Drawing.Image)
        Me.BtDelNrKontaKoszty5XX.Location = New System.Drawing.Point(616, 528)
        Me.BtDelNrKontaKoszty5XX.Name = "BtDelNrKontaKoszty5XX"
        Me.BtDelNrKontaKoszty5XX.Size = New System.Drawing.Size(28, 26)
        Me.BtDelNrKontaKoszty5XX.TabIndex = 45
        Me.BtDelNrKontaKoszty5XX.Tag = "DELNRKONTAKOSZTY5XX"
        '
        'BtDelNrKontaKoszty490
        '
        Me.BtDelNrKontaKoszty490.Image = CType(resources.GetObject("BtDelNrKontaKoszty490.Image"), System.Drawing.Image)
        Me.BtDelNrKontaKoszty490.Location = New System.Drawing.Point(616, 465)
        Me.BtDelNrKontaKoszty490.Name = "BtDelNrKontaKoszty490"
        Me.BtDelNrKontaKoszty490.Size = New System.Drawing.Size(28, 26)
        Me.BtDelNrKontaKoszty490.TabIndex = 44
        Me.BtDelNrKontaKoszty490.Tag = "DELNRKONTAKOSZTY490"
        '
        'BtDelNrKontaKoszty4XX
        '
        Me.BtDelNrKontaKoszty4XX.Image = CType(resources.GetObject("BtDelNrKontaKoszty4XX.Image"), System.Drawing.Image)
        Me.BtDelNrKontaKoszty4XX.Location = New System.Drawing.Point(616, 402)
        Me.BtDelNrKontaKoszty4XX.Name = "BtDelNrKontaKoszty4XX"
        Me.BtDelNrKontaKoszty4XX.Size = New System.Drawing.Size(28, 26)
        Me.BtDelNrKontaKoszty4XX.TabIndex = 43
        Me.BtDelNrKontaKoszty4XX.Tag = "DELNRKONTAKOSZTY4XX"
        '
        'BtDelNrKontaUmorzenia
        '
        Me.BtDelNrKontaUmorzenia.Image = CType(resources.GetObject("BtDelNrKontaUmorzenia.Image"), System.Drawing.Image)
        Me.BtDelNrKontaUmorzenia.Location = New System.Drawing.Point(616, 340)
        Me.BtDelNrKontaUmorzenia.Name = "BtDelNrKontaUmorzenia"
        Me.BtDelNrKontaUmorzenia.Size = New System.Drawing.Size(28, 26)
        Me.BtDelNrKontaUmorzenia.TabIndex = 42
        Me.BtDelNrKontaUmorzenia.Tag = "DELNRKONTAUMORZENIA"
        '
        'BtDelNrKontaSTWBudowie
        '
        Me.BtDelNrKontaSTWBudowie.Image = CType(resources.GetObject("BtDelNrKontaSTWBudowie.Image"), System.Drawing.Image)
        Me.BtDelNrKontaSTWBudowie.Location = New System.Drawing.Point(616, 275)
        Me.BtDelNrKontaSTWBudowie.Name = "BtDelNrKontaSTWBudowie"
        Me.BtDelNrKontaSTWBudowie.Size = New System.Drawing.Size(28, 26)
        Me.BtDelNrKontaSTWBudowie.TabIndex = 41
        Me.BtDelNrKontaSTWBudowie.Tag = "DELNRKONTASTWBUDOWIE"
        '
        'BtDelNrKontaST
        '
        Me.BtDelNrKontaST.Image = CType(resources.GetObject("BtDelNrKontaST.Image"), System.Drawing.Image)
        Me.BtDelNrKontaST.Location = New System.Drawing.Point(616, 211)
        Me.BtDelNrKontaST.Name = "BtDelNrKontaST"
        Me.BtDelNrKontaST.Size = New System.Drawing.Size(28, 26)
        Me.BtDelNrKontaST.TabIndex = 40
        Me.BtDelNrKontaST.Tag = "DELNRKONTAST"
        '
        'BtDelNrKontaRozlZakupu
        '
        Me.BtDelNrKontaRozlZakupu.Image = CType(resources.GetObject("BtDelNrKontaRozlZakupu.Image"), System.Drawing.Image)
        Me.BtDelNrKontaRozlZakupu.Location = New System.Drawing.Point(616, 150)
        Me.BtDelNrKontaRozlZakupu.Name = "BtDelNrKontaRozlZakupu"
        Me.BtDelNrKontaRozlZakupu.Size = New System.Drawing.Size(28, 26)
        Me.BtDelNrKontaRozlZakupu.TabIndex = 39
        Me.BtDelNrKontaRozlZakupu.Tag = "DELNRKONTAROZLZAKUPU"
        '
        'TxtNrKontaPozKosztyOper
        '
        Me.TxtNrKontaPozKosztyOper.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNrKontaPozKosztyOper.Location = New System.Drawing.Point(9, 660)
        Me.TxtNrKontaPozKosztyOper.Name = "TxtNrKontaPozKosztyOper"
        Me.TxtNrKontaPozKosztyOper.Size = New System.Drawing.Size(555, 20)
        Me.TxtNrKontaPozKosztyOper.TabIndex = 38
        Me.TxtNrKontaPozKosztyOper.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtNrKontaPozKosztyOper
        '
        Me.BtNrKontaPozKosztyOper.ImageIndex = 0
        Me.BtNrKontaPozKosztyOper.ImageList = Me.ImgListBt
        Me.BtNrKontaPozKosztyOper.Location = New System.Drawing.Point(573, 657)
        Me.BtNrKontaPozKosztyOper.Name = "BtNrKontaPozKosztyOper"
        Me.BtNrKontaPozKosztyOper.Size = New System.Drawing.Size(28, 26)
        Me.BtNrKontaPozKosztyOper.TabIndex = 37
        Me.BtNrKontaPozKosztyOper.Tag = "NRKONTAPOZKOSZTYOPER"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(9, 635)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(241, 16)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Nr konta - pozostałe koszty operacyjne"
        '
        'TxtNrKontaPozPrzychOper
        '
        Me.TxtNrKontaPozPrzychOper.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNrKontaPozPrzychOper.Location = New System.Drawing.Point(9, 596)
        Me.TxtNrKontaPozPrzychOper.Name = "TxtNrKontaPozPrzychOper"
        Me.TxtNrKontaPozPrzychOper.Size = New System.Drawing.Size(555, 20)
        Me.TxtNrKontaPozPrzychOper.TabIndex = 35
        Me.TxtNrKontaPozPrzychOper.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtNrKontaPozPrzychOper
        '
        Me.BtNrKontaPozPrzychOper.ImageIndex = 0
        Me.BtNrKontaPozPrzychOper.ImageList = Me.ImgListBt
        Me.BtNrKontaPozPrzychOper.Location = New System.Drawing.Point(573, 593)
        Me.BtNrKontaPozPrzychOper.Name = "BtNrKontaPozPrzychOper"
        Me.BtNrKontaPozPrzychOper.Size = New System.Drawing.Size(28, 26)
        Me.BtNrKontaPozPrzychOper.TabIndex = 34
        Me.BtNrKontaPozPrzychOper.Tag = "NRKONTAPOZPRZYCHOPER"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(9, 571)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(265, 16)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Nr konta - pozostałe przychody operacyjne"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 16)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Treść dok."
        '
        'TxtTresc
        '
        Me.TxtTresc.Location = New System.Drawing.Point(12, 91)
        Me.TxtTresc.MaxLength = 150
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(632, 22)
        Me.TxtTresc.TabIndex = 31
        '
        'TxtNrKontaKoszty5XX
        '
        Me.TxtNrKontaKoszty5XX.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNrKontaKoszty5XX.Location = New System.Drawing.Point(12, 531)
        Me.TxtNrKontaKoszty5XX.Name = "TxtNrKontaKoszty5XX"
        Me.TxtNrKontaKoszty5XX.Size = New System.Drawing.Size(555, 20)
        Me.TxtNrKontaKoszty5XX.TabIndex = 30
        Me.TxtNrKontaKoszty5XX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtNrKontaKoszty5XX
        '
        Me.BtNrKontaKoszty5XX.ImageIndex = 0
        Me.BtNrKontaKoszty5XX.ImageList = Me.ImgListBt
        Me.BtNrKontaKoszty5XX.Location = New System.Drawing.Point(573, 528)
        Me.BtNrKontaKoszty5XX.Name = "BtNrKontaKoszty5XX"
        Me.BtNrKontaKoszty5XX.Size = New System.Drawing.Size(28, 26)
        Me.BtNrKontaKoszty5XX.TabIndex = 29
        Me.BtNrKontaKoszty5XX.Tag = "NRKONTAKOSZTY5XX"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 506)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(131, 16)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Nr konta - koszty 5XX"
        '
        'TxtNrKontaKoszty490
        '
        Me.TxtNrKontaKoszty490.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNrKontaKoszty490.Location = New System.Drawing.Point(12, 468)
        Me.TxtNrKontaKoszty490.Name = "TxtNrKontaKoszty490"
        Me.TxtNrKontaKoszty490.Size = New System.Drawing.Size(555, 20)
        Me.TxtNrKontaKoszty490.TabIndex = 27
        Me.TxtNrKontaKoszty490.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtNrKontaKoszty490
        '
        Me.BtNrKontaKoszty490.ImageIndex = 0
        Me.BtNrKontaKoszty490.ImageList = Me.ImgListBt
        Me.BtNrKontaKoszty490.Location = New System.Drawing.Point(573, 465)
        Me.BtNrKontaKoszty490.Name = "BtNrKontaKoszty490"
        Me.BtNrKontaKoszty490.Size = New System.Drawing.Size(28, 26)
        Me.BtNrKontaKoszty490.TabIndex = 26
        Me.BtNrKontaKoszty490.Tag = "NRKONTAKOSZTY490"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 443)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(205, 16)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Nr konta - rozliczenie kosztów 490"
        '
        'TxtNrKontaKoszty4XX
        '
        Me.TxtNrKontaKoszty4XX.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNrKontaKoszty4XX.Location = New System.Drawing.Point(12, 405)
        Me.TxtNrKontaKoszty4XX.Name = "TxtNrKontaKoszty4XX"
        Me.TxtNrKontaKoszty4XX.Size = New System.Drawing.Size(555, 20)
        Me.TxtNrKontaKoszty4XX.TabIndex = 24
        Me.TxtNrKontaKoszty4XX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtNrKontaKoszty4XX
        '
        Me.BtNrKontaKoszty4XX.ImageIndex = 0
        Me.BtNrKontaKoszty4XX.ImageList = Me.ImgListBt
        Me.BtNrKontaKoszty4XX.Location = New System.Drawing.Point(573, 402)
        Me.BtNrKontaKoszty4XX.Name = "BtNrKontaKoszty4XX"
        Me.BtNrKontaKoszty4XX.Size = New System.Drawing.Size(28, 26)
        Me.BtNrKontaKoszty4XX.TabIndex = 23
        Me.BtNrKontaKoszty4XX.Tag = "NRKONTAKOSZTY4XX"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 380)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(131, 16)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Nr konta - koszty 4XX"
        '
        'TxtNrKontaUmorzenia
        '
        Me.TxtNrKontaUmorzenia.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNrKontaUmorzenia.Location = New System.Drawing.Point(12, 343)
        Me.TxtNrKontaUmorzenia.Name = "TxtNrKontaUmorzenia"
        Me.TxtNrKontaUmorzenia.Size = New System.Drawing.Size(555, 20)
        Me.TxtNrKontaUmorzenia.TabIndex = 21
        Me.TxtNrKontaUmorzenia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtNrKontaUmorzenia
        '
        Me.BtNrKontaUmorzenia.ImageIndex = 0
        Me.BtNrKontaUmorzenia.ImageList = Me.ImgListBt
        Me.BtNrKontaUmorzenia.Location = New System.Drawing.Point(573, 340)
        Me.BtNrKontaUmorzenia.Name = "BtNrKontaUmorzenia"
        Me.BtNrKontaUmorzenia.Size = New System.Drawing.Size(28, 26)
        Me.BtNrKontaUmorzenia.TabIndex = 20
        Me.BtNrKontaUmorzenia.Tag = "NRKONTAUMORZENIA"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 318)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(129, 16)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Nr konta - umorzenia"
        '
        'TxtNrKontaSTWBudowie
        '
        Me.TxtNrKontaSTWBudowie.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNrKontaSTWBudowie.Location = New System.Drawing.Point(12, 278)
        Me.TxtNrKontaSTWBudowie.Name = "TxtNrKontaSTWBudowie"
        Me.TxtNrKontaSTWBudowie.Size = New System.Drawing.Size(555, 20)
        Me.TxtNrKontaSTWBudowie.TabIndex = 18
        Me.TxtNrKontaSTWBudowie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtNrKontaWBudowie
        '
        Me.BtNrKontaWBudowie.ImageIndex = 0
        Me.BtNrKontaWBudowie.ImageList = Me.ImgListBt
        Me.BtNrKontaWBudowie.Location = New System.Drawing.Point(573, 275)
        Me.BtNrKontaWBudowie.Name = "BtNrKontaWBudowie"
        Me.BtNrKontaWBudowie.Size = New System.Drawing.Size(28, 26)
        Me.BtNrKontaWBudowie.TabIndex = 17
        Me.BtNrKontaWBudowie.Tag = "NRKONTASTWBUDOWIE"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 253)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(211, 16)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Nr konta - środki trwałe w budowie"
        '
        'TxtNrKontaST
        '
        Me.TxtNrKontaST.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNrKontaST.Location = New System.Drawing.Point(12, 214)
        Me.TxtNrKontaST.Name = "TxtNrKontaST"
        Me.TxtNrKontaST.Size = New System.Drawing.Size(555, 20)
        Me.TxtNrKontaST.TabIndex = 15
        Me.TxtNrKontaST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtNrKontaST
        '
        Me.BtNrKontaST.ImageIndex = 0
        Me.BtNrKontaST.ImageList = Me.ImgListBt
        Me.BtNrKontaST.Location = New System.Drawing.Point(573, 211)
        Me.BtNrKontaST.Name = "BtNrKontaST"
        Me.BtNrKontaST.Size = New System.Drawing.Size(28, 26)
        Me.BtNrKontaST.TabIndex = 14
        Me.BtNrKontaST.Tag = "NRKONTAST"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 189)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(145, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Nr konta - środki trwałe"
        '
        'TxtNrKontaRozlZakupu
        '
        Me.TxtNrKontaRozlZakupu.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNrKontaRozlZakupu.Location = New System.Drawing.Point(12, 153)
        Me.TxtNrKontaRozlZakupu.Name = "TxtNrKontaRozlZakupu"
        Me.TxtNrKontaRozlZakupu.Size = New System.Drawing.Size(555, 20)
        Me.TxtNrKontaRozlZakupu.TabIndex = 12
        Me.TxtNrKontaRozlZakupu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 16)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Nazwa schematu"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 33)
        Me.TxtNazwa.MaxLength = 150
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(632, 22)
        Me.TxtNazwa.TabIndex = 48
        '
        'FrmSchematKsSTAuto
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(664, 744)
        Me.Name = "FrmSchematKsSTAuto"
        Me.Text = "Schemat księgowania"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNrKontaRozlZakupu As System.Windows.Forms.Label
    Friend WithEvents BtNrKontaRozlZakupu As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents TxtNrKontaKoszty5XX As System.Windows.Forms.Label
    Friend WithEvents BtNrKontaKoszty5XX As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtNrKontaKoszty490 As System.Windows.Forms.Label
    Friend WithEvents BtNrKontaKoszty490 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtNrKontaKoszty4XX As System.Windows.Forms.Label
    Friend WithEvents BtNrKontaKoszty4XX As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtNrKontaUmorzenia As System.Windows.Forms.Label
    Friend WithEvents BtNrKontaUmorzenia As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtNrKontaSTWBudowie As System.Windows.Forms.Label
    Friend WithEvents BtNrKontaWBudowie As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtNrKontaST As System.Windows.Forms.Label
    Friend WithEvents BtNrKontaST As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
    Friend WithEvents TxtNrKontaPozPrzychOper As System.Windows.Forms.Label
    Friend WithEvents BtNrKontaPozPrzychOper As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtNrKontaPozKosztyOper As System.Windows.Forms.Label
    Friend WithEvents BtNrKontaPozKosztyOper As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents BtDelNrKontaPozKosztyOper As Button
    Friend WithEvents BtDelNrKontaPozPrzychOper As Button
    Friend WithEvents BtDelNrKontaKoszty5XX As Button
    Friend WithEvents BtDelNrKontaKoszty490 As Button
    Friend WithEvents BtDelNrKontaKoszty4XX As Button
    Friend WithEvents BtDelNrKontaUmorzenia As Button
    Friend WithEvents BtDelNrKontaSTWBudowie As Button
    Friend WithEvents BtDelNrKontaST As Button
    Friend WithEvents BtDelNrKontaRozlZakupu As Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
End Class
