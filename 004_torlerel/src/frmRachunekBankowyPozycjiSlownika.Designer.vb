<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRachunekBankowyPozycjiSlownika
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRachunekBankowyPozycjiSlownika))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.CboKonto = New System.Windows.Forms.ComboBox()
        Me.ChkAuto = New System.Windows.Forms.CheckBox()
        Me.LblNrRachunku = New System.Windows.Forms.Label()
        Me.TxtNrRachunku = New System.Windows.Forms.TextBox()
        Me.LblNrKontaRozr = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(464, 199)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.CboKonto)
        Me.GBox.Controls.Add(Me.ChkAuto)
        Me.GBox.Controls.Add(Me.LblNrRachunku)
        Me.GBox.Controls.Add(Me.TxtNrRachunku)
        Me.GBox.Controls.Add(Me.LblNrKontaRozr)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(464, 199)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'CboKonto
        '
        Me.CboKonto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKonto.Location = New System.Drawing.Point(241, 139)
        Me.CboKonto.Name = "CboKonto"
        Me.CboKonto.Size = New System.Drawing.Size(204, 24)
        Me.CboKonto.TabIndex = 3
        '
        'ChkAuto
        '
        Me.ChkAuto.Location = New System.Drawing.Point(12, 19)
        Me.ChkAuto.Name = "ChkAuto"
        Me.ChkAuto.Size = New System.Drawing.Size(228, 32)
        Me.ChkAuto.TabIndex = 0
        Me.ChkAuto.Tag = "DEFAULT"
        Me.ChkAuto.Text = "Wygenerowany automatycznie"
        '
        'LblNrRachunku
        '
        Me.LblNrRachunku.Location = New System.Drawing.Point(12, 115)
        Me.LblNrRachunku.Name = "LblNrRachunku"
        Me.LblNrRachunku.Size = New System.Drawing.Size(201, 22)
        Me.LblNrRachunku.TabIndex = 18
        Me.LblNrRachunku.Text = "Nr rachunku"
        Me.LblNrRachunku.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNrRachunku
        '
        Me.TxtNrRachunku.Location = New System.Drawing.Point(12, 140)
        Me.TxtNrRachunku.MaxLength = 26
        Me.TxtNrRachunku.Name = "TxtNrRachunku"
        Me.TxtNrRachunku.Size = New System.Drawing.Size(201, 22)
        Me.TxtNrRachunku.TabIndex = 2
        Me.TxtNrRachunku.Tag = ""
        '
        'LblNrKontaRozr
        '
        Me.LblNrKontaRozr.Location = New System.Drawing.Point(241, 117)
        Me.LblNrKontaRozr.Name = "LblNrKontaRozr"
        Me.LblNrKontaRozr.Size = New System.Drawing.Size(196, 20)
        Me.LblNrKontaRozr.TabIndex = 16
        Me.LblNrKontaRozr.Text = "Nr konta księgowego (rozrachunki)"
        Me.LblNrKontaRozr.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(12, 54)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(100, 22)
        Me.LblNazwa.TabIndex = 3
        Me.LblNazwa.Text = "Nazwa"
        Me.LblNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Enabled = False
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 79)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(433, 22)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = ""
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'frmRachunekBankowyPozycjiSlownika
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(464, 236)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRachunekBankowyPozycjiSlownika"
        Me.Text = "Rachunek bankowy osoby / kontrahenta"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents LblNrKontaRozr As System.Windows.Forms.Label
    Friend WithEvents LblNrRachunku As System.Windows.Forms.Label
    Friend WithEvents TxtNrRachunku As System.Windows.Forms.TextBox
    Friend WithEvents ChkAuto As CheckBox
    Friend WithEvents CboKonto As ComboBox
End Class
