<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWezwPotw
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
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents BtTekst As System.Windows.Forms.Button
    Friend WithEvents LblTekst As System.Windows.Forms.Label
    Friend WithEvents CboTekst As System.Windows.Forms.ComboBox
    Friend WithEvents ChkOdsetki As System.Windows.Forms.CheckBox
    Friend WithEvents LblTytul As System.Windows.Forms.Label
    Friend WithEvents ChkKartotekaKonta As System.Windows.Forms.CheckBox
    Friend WithEvents DtData As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblData As System.Windows.Forms.Label
    Friend WithEvents TxtTytul As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWezwPotw))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.ChkKartotekaKonta = New System.Windows.Forms.CheckBox()
        Me.BtTekst = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.LblTekst = New System.Windows.Forms.Label()
        Me.CboTekst = New System.Windows.Forms.ComboBox()
        Me.ChkOdsetki = New System.Windows.Forms.CheckBox()
        Me.LblTytul = New System.Windows.Forms.Label()
        Me.TxtTytul = New System.Windows.Forms.TextBox()
        Me.LblData = New System.Windows.Forms.Label()
        Me.DtData = New System.Windows.Forms.DateTimePicker()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(488, 294)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.DtData)
        Me.GBox01.Controls.Add(Me.LblData)
        Me.GBox01.Controls.Add(Me.ChkKartotekaKonta)
        Me.GBox01.Controls.Add(Me.BtTekst)
        Me.GBox01.Controls.Add(Me.LblTekst)
        Me.GBox01.Controls.Add(Me.CboTekst)
        Me.GBox01.Controls.Add(Me.ChkOdsetki)
        Me.GBox01.Controls.Add(Me.LblTytul)
        Me.GBox01.Controls.Add(Me.TxtTytul)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(488, 294)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'ChkKartotekaKonta
        '
        Me.ChkKartotekaKonta.Location = New System.Drawing.Point(19, 192)
        Me.ChkKartotekaKonta.Name = "ChkKartotekaKonta"
        Me.ChkKartotekaKonta.Size = New System.Drawing.Size(381, 23)
        Me.ChkKartotekaKonta.TabIndex = 46
        Me.ChkKartotekaKonta.Text = "Na wydruku umieść kartotekę konta"
        '
        'BtTekst
        '
        Me.BtTekst.ImageIndex = 0
        Me.BtTekst.ImageList = Me.ImgListBt
        Me.BtTekst.Location = New System.Drawing.Point(442, 101)
        Me.BtTekst.Name = "BtTekst"
        Me.BtTekst.Size = New System.Drawing.Size(28, 27)
        Me.BtTekst.TabIndex = 45
        Me.BtTekst.Tag = ""
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "")
        '
        'LblTekst
        '
        Me.LblTekst.AutoSize = True
        Me.LblTekst.Location = New System.Drawing.Point(19, 81)
        Me.LblTekst.Name = "LblTekst"
        Me.LblTekst.Size = New System.Drawing.Size(43, 17)
        Me.LblTekst.TabIndex = 44
        Me.LblTekst.Text = "Tekst"
        '
        'CboTekst
        '
        Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekst.Location = New System.Drawing.Point(19, 101)
        Me.CboTekst.Name = "CboTekst"
        Me.CboTekst.Size = New System.Drawing.Size(418, 24)
        Me.CboTekst.TabIndex = 43
        '
        'ChkOdsetki
        '
        Me.ChkOdsetki.Location = New System.Drawing.Point(19, 150)
        Me.ChkOdsetki.Name = "ChkOdsetki"
        Me.ChkOdsetki.Size = New System.Drawing.Size(211, 23)
        Me.ChkOdsetki.TabIndex = 42
        Me.ChkOdsetki.Text = "Razem z odsetkami"
        '
        'LblTytul
        '
        Me.LblTytul.AutoSize = True
        Me.LblTytul.Location = New System.Drawing.Point(19, 21)
        Me.LblTytul.Name = "LblTytul"
        Me.LblTytul.Size = New System.Drawing.Size(39, 17)
        Me.LblTytul.TabIndex = 41
        Me.LblTytul.Text = "Tytuł"
        '
        'TxtTytul
        '
        Me.TxtTytul.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTytul.Location = New System.Drawing.Point(19, 42)
        Me.TxtTytul.Name = "TxtTytul"
        Me.TxtTytul.Size = New System.Drawing.Size(451, 22)
        Me.TxtTytul.TabIndex = 39
        '
        'LblData
        '
        Me.LblData.AutoSize = True
        Me.LblData.Location = New System.Drawing.Point(16, 233)
        Me.LblData.Name = "LblData"
        Me.LblData.Size = New System.Drawing.Size(64, 17)
        Me.LblData.TabIndex = 47
        Me.LblData.Text = "Na dzień"
        Me.LblData.Visible = False
        '
        'DtData
        '
        Me.DtData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtData.Location = New System.Drawing.Point(19, 253)
        Me.DtData.Name = "DtData"
        Me.DtData.Size = New System.Drawing.Size(107, 22)
        Me.DtData.TabIndex = 48
        Me.DtData.Visible = False
        '
        'frmWezwPotw
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(488, 331)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWezwPotw"
        Me.Text = "Wydruk wezwania do zapłaty / potwierdzenia salda"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
