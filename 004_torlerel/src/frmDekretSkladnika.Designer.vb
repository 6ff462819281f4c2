Partial Class frmDekretSkladnika
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.Label
    Friend WithEvents BtKontoWn As System.Windows.Forms.Button
    Friend WithEvents BtKontoMaNetto As System.Windows.Forms.Button
    Friend WithEvents LblNrKontaMaNetto As System.Windows.Forms.Label
    Friend WithEvents BtKontoMaVat As System.Windows.Forms.Button
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents TxtKontoMaVat As System.Windows.Forms.Label
    Friend WithEvents TxtKontoMaNetto As System.Windows.Forms.Label
    Friend WithEvents TxtKontoWn As System.Windows.Forms.Label
    Friend WithEvents ChkKontoMaVat As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDekretSkladnika))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkKontoMaVat = New System.Windows.Forms.CheckBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.BtKontoMaVat = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtKontoMaVat = New System.Windows.Forms.Label()
        Me.BtKontoMaNetto = New System.Windows.Forms.Button()
        Me.BtKontoWn = New System.Windows.Forms.Button()
        Me.TxtKontoMaNetto = New System.Windows.Forms.Label()
        Me.LblNrKontaMaNetto = New System.Windows.Forms.Label()
        Me.TxtKontoWn = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(416, 452)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.ChkKontoMaVat)
        Me.GBox.Controls.Add(Me.LblInfo)
        Me.GBox.Controls.Add(Me.BtKontoMaVat)
        Me.GBox.Controls.Add(Me.TxtKontoMaVat)
        Me.GBox.Controls.Add(Me.BtKontoMaNetto)
        Me.GBox.Controls.Add(Me.BtKontoWn)
        Me.GBox.Controls.Add(Me.TxtKontoMaNetto)
        Me.GBox.Controls.Add(Me.LblNrKontaMaNetto)
        Me.GBox.Controls.Add(Me.TxtKontoWn)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(416, 452)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 14)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Konto WN (brutto)"
        '
        'ChkKontoMaVat
        '
        Me.ChkKontoMaVat.Location = New System.Drawing.Point(14, 342)
        Me.ChkKontoMaVat.Name = "ChkKontoMaVat"
        Me.ChkKontoMaVat.Size = New System.Drawing.Size(332, 18)
        Me.ChkKontoMaVat.TabIndex = 6
        Me.ChkKontoMaVat.Text = "Konto MA (kwota vat) jest inne niż konto stawki"
        '
        'LblInfo
        '
        Me.LblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblInfo.Location = New System.Drawing.Point(14, 203)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(384, 125)
        Me.LblInfo.TabIndex = 14
        Me.LblInfo.Text = "Domyślnie "
        '
        'BtKontoMaVat
        '
        Me.BtKontoMaVat.ImageIndex = 0
        Me.BtKontoMaVat.ImageList = Me.ImgListBt
        Me.BtKontoMaVat.Location = New System.Drawing.Point(374, 365)
        Me.BtKontoMaVat.Name = "BtKontoMaVat"
        Me.BtKontoMaVat.Size = New System.Drawing.Size(24, 23)
        Me.BtKontoMaVat.TabIndex = 8
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'TxtKontoMaVat
        '
        Me.TxtKontoMaVat.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoMaVat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontoMaVat.Location = New System.Drawing.Point(14, 365)
        Me.TxtKontoMaVat.Name = "TxtKontoMaVat"
        Me.TxtKontoMaVat.Size = New System.Drawing.Size(356, 20)
        Me.TxtKontoMaVat.TabIndex = 7
        Me.TxtKontoMaVat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtKontoMaNetto
        '
        Me.BtKontoMaNetto.ImageIndex = 0
        Me.BtKontoMaNetto.ImageList = Me.ImgListBt
        Me.BtKontoMaNetto.Location = New System.Drawing.Point(374, 162)
        Me.BtKontoMaNetto.Name = "BtKontoMaNetto"
        Me.BtKontoMaNetto.Size = New System.Drawing.Size(24, 23)
        Me.BtKontoMaNetto.TabIndex = 2
        Me.BtKontoMaNetto.Tag = "DEFAULT"
        '
        'BtKontoWn
        '
        Me.BtKontoWn.ImageIndex = 0
        Me.BtKontoWn.ImageList = Me.ImgListBt
        Me.BtKontoWn.Location = New System.Drawing.Point(374, 102)
        Me.BtKontoWn.Name = "BtKontoWn"
        Me.BtKontoWn.Size = New System.Drawing.Size(24, 23)
        Me.BtKontoWn.TabIndex = 5
        '
        'TxtKontoMaNetto
        '
        Me.TxtKontoMaNetto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoMaNetto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontoMaNetto.Location = New System.Drawing.Point(14, 162)
        Me.TxtKontoMaNetto.Name = "TxtKontoMaNetto"
        Me.TxtKontoMaNetto.Size = New System.Drawing.Size(356, 20)
        Me.TxtKontoMaNetto.TabIndex = 1
        Me.TxtKontoMaNetto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNrKontaMaNetto
        '
        Me.LblNrKontaMaNetto.Location = New System.Drawing.Point(14, 143)
        Me.LblNrKontaMaNetto.Name = "LblNrKontaMaNetto"
        Me.LblNrKontaMaNetto.Size = New System.Drawing.Size(140, 14)
        Me.LblNrKontaMaNetto.TabIndex = 4
        Me.LblNrKontaMaNetto.Text = "Konto MA (netto)"
        '
        'TxtKontoWn
        '
        Me.TxtKontoWn.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoWn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontoWn.Location = New System.Drawing.Point(14, 102)
        Me.TxtKontoWn.Name = "TxtKontoWn"
        Me.TxtKontoWn.Size = New System.Drawing.Size(354, 20)
        Me.TxtKontoWn.TabIndex = 4
        Me.TxtKontoWn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtNazwa
        '
        Me.TxtNazwa.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 42)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(384, 20)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(14, 23)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 14)
        Me.LblNazwa.TabIndex = 0
        Me.LblNazwa.Text = "Nazwa składnika"
        '
        'frmDekretSkladnika
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(416, 452)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDekretSkladnika"
        Me.Text = "Sposób księgowania składnika"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
