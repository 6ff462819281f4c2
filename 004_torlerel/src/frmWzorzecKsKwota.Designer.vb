<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWzorzecKsKwota
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents CboWzorzec As System.Windows.Forms.ComboBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents BtWzorce As System.Windows.Forms.Button
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox
    Friend WithEvents ChkShowAll As System.Windows.Forms.CheckBox
    Friend WithEvents LblWzorzec As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWzorzecKsKwota))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.LblWzorzec = New System.Windows.Forms.Label()
        Me.CboWzorzec = New System.Windows.Forms.ComboBox()
        Me.LblKwota = New System.Windows.Forms.Label()
        Me.TxtKwota = New System.Windows.Forms.TextBox()
        Me.BtWzorce = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.ChkShowAll = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(467, 245)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.ChkShowAll)
        Me.GBox01.Controls.Add(Me.LblWzorzec)
        Me.GBox01.Controls.Add(Me.CboWzorzec)
        Me.GBox01.Controls.Add(Me.LblKwota)
        Me.GBox01.Controls.Add(Me.TxtKwota)
        Me.GBox01.Controls.Add(Me.BtWzorce)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(467, 245)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'LblWzorzec
        '
        Me.LblWzorzec.Location = New System.Drawing.Point(29, 81)
        Me.LblWzorzec.Name = "LblWzorzec"
        Me.LblWzorzec.Size = New System.Drawing.Size(149, 14)
        Me.LblWzorzec.TabIndex = 35
        Me.LblWzorzec.Text = "Wzorzec księgowania"
        '
        'CboWzorzec
        '
        Me.CboWzorzec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboWzorzec.Location = New System.Drawing.Point(29, 99)
        Me.CboWzorzec.Name = "CboWzorzec"
        Me.CboWzorzec.Size = New System.Drawing.Size(369, 24)
        Me.CboWzorzec.TabIndex = 0
        Me.CboWzorzec.Tag = "DEFAULT"
        '
        'LblKwota
        '
        Me.LblKwota.Location = New System.Drawing.Point(29, 141)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(398, 20)
        Me.LblKwota.TabIndex = 32
        Me.LblKwota.Text = "Kwota"
        Me.LblKwota.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(29, 164)
        Me.TxtKwota.MaxLength = 10
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(110, 22)
        Me.TxtKwota.TabIndex = 2
        Me.TxtKwota.Tag = ""
        Me.TxtKwota.Text = "0,00"
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtWzorce
        '
        Me.BtWzorce.ImageIndex = 0
        Me.BtWzorce.ImageList = Me.ImgListBt
        Me.BtWzorce.Location = New System.Drawing.Point(403, 99)
        Me.BtWzorce.Name = "BtWzorce"
        Me.BtWzorce.Size = New System.Drawing.Size(24, 23)
        Me.BtWzorce.TabIndex = 1
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'ChkShowAll
        '
        Me.ChkShowAll.AutoSize = True
        Me.ChkShowAll.Location = New System.Drawing.Point(29, 36)
        Me.ChkShowAll.Name = "ChkShowAll"
        Me.ChkShowAll.Size = New System.Drawing.Size(180, 21)
        Me.ChkShowAll.TabIndex = 36
        Me.ChkShowAll.Text = "Pokaż wszystkie wzorce"
        Me.ChkShowAll.UseVisualStyleBackColor = True
        '
        'frmWzorzecKsKwota
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(467, 282)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWzorzecKsKwota"
        Me.Text = "Rozksięguj kwotę wg wzorca"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
