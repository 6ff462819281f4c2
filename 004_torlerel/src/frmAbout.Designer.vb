<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents ILst As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PicBox As System.Windows.Forms.PictureBox
    Friend WithEvents lblProgramNazwa As System.Windows.Forms.Label
    Friend WithEvents lblProgramWersja As System.Windows.Forms.Label
    Friend WithEvents lblAlreTra As System.Windows.Forms.Label
    Friend WithEvents lblFirma As System.Windows.Forms.Label
    Friend WithEvents lblLic As System.Windows.Forms.Label
    Friend WithEvents lblProgramHttpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents BtOk As System.Windows.Forms.Button
    Friend WithEvents BtLicencja As System.Windows.Forms.Button
    Friend WithEvents lblCopyright As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.PicBox = New System.Windows.Forms.PictureBox()
        Me.lblProgramNazwa = New System.Windows.Forms.Label()
        Me.lblProgramWersja = New System.Windows.Forms.Label()
        Me.lblAlreTra = New System.Windows.Forms.Label()
        Me.lblFirma = New System.Windows.Forms.Label()
        Me.lblLic = New System.Windows.Forms.Label()
        Me.ILst = New System.Windows.Forms.ImageList(Me.components)
        Me.lblProgramHttpLink = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtOk = New System.Windows.Forms.Button()
        Me.BtLicencja = New System.Windows.Forms.Button()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.LblSn = New System.Windows.Forms.Label()
        Me.BtLicenseOwner = New System.Windows.Forms.Button()
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicBox
        '
        Me.PicBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBox.Image = CType(resources.GetObject("PicBox.Image"), System.Drawing.Image)
        Me.PicBox.Location = New System.Drawing.Point(10, 9)
        Me.PicBox.Name = "PicBox"
        Me.PicBox.Size = New System.Drawing.Size(57, 250)
        Me.PicBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBox.TabIndex = 0
        Me.PicBox.TabStop = False
        '
        'lblProgramNazwa
        '
        Me.lblProgramNazwa.Location = New System.Drawing.Point(91, 9)
        Me.lblProgramNazwa.Name = "lblProgramNazwa"
        Me.lblProgramNazwa.Size = New System.Drawing.Size(360, 19)
        Me.lblProgramNazwa.TabIndex = 1
        '
        'lblProgramWersja
        '
        Me.lblProgramWersja.Location = New System.Drawing.Point(91, 32)
        Me.lblProgramWersja.Name = "lblProgramWersja"
        Me.lblProgramWersja.Size = New System.Drawing.Size(274, 19)
        Me.lblProgramWersja.TabIndex = 2
        Me.lblProgramWersja.Text = "Wersja: 1.0.2145.21458"
        '
        'lblAlreTra
        '
        Me.lblAlreTra.Location = New System.Drawing.Point(91, 92)
        Me.lblAlreTra.Name = "lblAlreTra"
        Me.lblAlreTra.Size = New System.Drawing.Size(408, 74)
        Me.lblAlreTra.TabIndex = 4
        Me.lblAlreTra.Text = "Firma Przykładowa 2004"
        '
        'lblFirma
        '
        Me.lblFirma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFirma.Location = New System.Drawing.Point(91, 217)
        Me.lblFirma.Name = "lblFirma"
        Me.lblFirma.Size = New System.Drawing.Size(307, 74)
        Me.lblFirma.TabIndex = 5
        '
        'lblLic
        '
        Me.lblLic.Location = New System.Drawing.Point(86, 198)
        Me.lblLic.Name = "lblLic"
        Me.lblLic.Size = New System.Drawing.Size(308, 19)
        Me.lblLic.TabIndex = 6
        Me.lblLic.Text = "Ten produkt jest licencjonowany dla:"
        '
        'ILst
        '
        Me.ILst.ImageStream = CType(resources.GetObject("ILst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILst.TransparentColor = System.Drawing.Color.Transparent
        Me.ILst.Images.SetKeyName(0, "")
        Me.ILst.Images.SetKeyName(1, "")
        Me.ILst.Images.SetKeyName(2, "")
        '
        'lblProgramHttpLink
        '
        Me.lblProgramHttpLink.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProgramHttpLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblProgramHttpLink.ImageIndex = 0
        Me.lblProgramHttpLink.ImageList = Me.ILst
        Me.lblProgramHttpLink.Location = New System.Drawing.Point(91, 60)
        Me.lblProgramHttpLink.Name = "lblProgramHttpLink"
        Me.lblProgramHttpLink.Size = New System.Drawing.Size(163, 18)
        Me.lblProgramHttpLink.TabIndex = 8
        Me.lblProgramHttpLink.TabStop = True
        Me.lblProgramHttpLink.Text = "http://www.firma-przykladowa.example"
        Me.lblProgramHttpLink.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(10, 300)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(489, 5)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'BtOk
        '
        Me.BtOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtOk.Location = New System.Drawing.Point(408, 314)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(90, 26)
        Me.BtOk.TabIndex = 10
        Me.BtOk.Text = "&Ok"
        '
        'BtLicencja
        '
        Me.BtLicencja.Location = New System.Drawing.Point(408, 346)
        Me.BtLicencja.Name = "BtLicencja"
        Me.BtLicencja.Size = New System.Drawing.Size(90, 27)
        Me.BtLicencja.TabIndex = 11
        Me.BtLicencja.Text = "&Licencja"
        '
        'lblCopyright
        '
        Me.lblCopyright.Location = New System.Drawing.Point(10, 314)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(384, 130)
        Me.lblCopyright.TabIndex = 12
        Me.lblCopyright.Text = resources.GetString("lblCopyright.Text")
        '
        'LblSn
        '
        Me.LblSn.Location = New System.Drawing.Point(86, 171)
        Me.LblSn.Name = "LblSn"
        Me.LblSn.Size = New System.Drawing.Size(384, 18)
        Me.LblSn.TabIndex = 13
        '
        'BtLicenseOwner
        '
        Me.BtLicenseOwner.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtLicenseOwner.Location = New System.Drawing.Point(408, 217)
        Me.BtLicenseOwner.Name = "BtLicenseOwner"
        Me.BtLicenseOwner.Size = New System.Drawing.Size(90, 26)
        Me.BtLicenseOwner.TabIndex = 14
        Me.BtLicenseOwner.Text = "&Zmień"
        '
        'frmAbout
        '
        Me.AcceptButton = Me.BtOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.CancelButton = Me.BtOk
        Me.ClientSize = New System.Drawing.Size(511, 453)
        Me.Controls.Add(Me.BtLicenseOwner)
        Me.Controls.Add(Me.LblSn)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.BtLicencja)
        Me.Controls.Add(Me.BtOk)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblProgramHttpLink)
        Me.Controls.Add(Me.lblLic)
        Me.Controls.Add(Me.lblFirma)
        Me.Controls.Add(Me.lblAlreTra)
        Me.Controls.Add(Me.lblProgramWersja)
        Me.Controls.Add(Me.lblProgramNazwa)
        Me.Controls.Add(Me.PicBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "O programie"
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblSn As System.Windows.Forms.Label
    Friend WithEvents BtLicenseOwner As System.Windows.Forms.Button
End Class
