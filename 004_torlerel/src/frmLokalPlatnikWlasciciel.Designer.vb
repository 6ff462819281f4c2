Partial Class frmLokalPlatnikWlasciciel
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLokalPlatnikWlasciciel))
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.GBox01 = New System.Windows.Forms.GroupBox
        Me.CboWlasciciel = New System.Windows.Forms.ComboBox
        Me.CboPlatnik = New System.Windows.Forms.ComboBox
        Me.LblWlasciciel = New System.Windows.Forms.Label
        Me.LblLokal = New System.Windows.Forms.Label
        Me.CboLokal = New System.Windows.Forms.ComboBox
        Me.LblPlatnik = New System.Windows.Forms.Label
        Me.BtWlasciciel = New System.Windows.Forms.Button
        Me.BtPlatnik = New System.Windows.Forms.Button
        Me.BtLokal = New System.Windows.Forms.Button
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(449, 228)
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.CboWlasciciel)
        Me.GBox01.Controls.Add(Me.CboPlatnik)
        Me.GBox01.Controls.Add(Me.LblWlasciciel)
        Me.GBox01.Controls.Add(Me.LblLokal)
        Me.GBox01.Controls.Add(Me.CboLokal)
        Me.GBox01.Controls.Add(Me.LblPlatnik)
        Me.GBox01.Controls.Add(Me.BtWlasciciel)
        Me.GBox01.Controls.Add(Me.BtPlatnik)
        Me.GBox01.Controls.Add(Me.BtLokal)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(449, 228)
        Me.GBox01.TabIndex = 102
        Me.GBox01.TabStop = False
        '
        'CboWlasciciel
        '
        Me.CboWlasciciel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboWlasciciel.Location = New System.Drawing.Point(14, 166)
        Me.CboWlasciciel.Name = "CboWlasciciel"
        Me.CboWlasciciel.Size = New System.Drawing.Size(379, 24)
        Me.CboWlasciciel.TabIndex = 31
        '
        'CboPlatnik
        '
        Me.CboPlatnik.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPlatnik.Location = New System.Drawing.Point(14, 102)
        Me.CboPlatnik.Name = "CboPlatnik"
        Me.CboPlatnik.Size = New System.Drawing.Size(379, 24)
        Me.CboPlatnik.TabIndex = 30
        '
        'LblWlasciciel
        '
        Me.LblWlasciciel.Location = New System.Drawing.Point(14, 148)
        Me.LblWlasciciel.Name = "LblWlasciciel"
        Me.LblWlasciciel.Size = New System.Drawing.Size(111, 14)
        Me.LblWlasciciel.TabIndex = 29
        Me.LblWlasciciel.Text = "Właściciel"
        '
        'LblLokal
        '
        Me.LblLokal.Location = New System.Drawing.Point(14, 18)
        Me.LblLokal.Name = "LblLokal"
        Me.LblLokal.Size = New System.Drawing.Size(111, 14)
        Me.LblLokal.TabIndex = 28
        Me.LblLokal.Text = "Lokal"
        '
        'CboLokal
        '
        Me.CboLokal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboLokal.Location = New System.Drawing.Point(14, 37)
        Me.CboLokal.Name = "CboLokal"
        Me.CboLokal.Size = New System.Drawing.Size(379, 24)
        Me.CboLokal.TabIndex = 27
        Me.CboLokal.Tag = "DEFAULT"
        '
        'LblPlatnik
        '
        Me.LblPlatnik.Location = New System.Drawing.Point(14, 83)
        Me.LblPlatnik.Name = "LblPlatnik"
        Me.LblPlatnik.Size = New System.Drawing.Size(111, 14)
        Me.LblPlatnik.TabIndex = 26
        Me.LblPlatnik.Text = "Płatnik"
        '
        'BtWlasciciel
        '
        Me.BtWlasciciel.ImageIndex = 0
        Me.BtWlasciciel.ImageList = Me.ImgListBt
        Me.BtWlasciciel.Location = New System.Drawing.Point(399, 166)
        Me.BtWlasciciel.Name = "BtWlasciciel"
        Me.BtWlasciciel.Size = New System.Drawing.Size(29, 27)
        Me.BtWlasciciel.TabIndex = 23
        Me.BtWlasciciel.Tag = "WLASCICIEL"
        '
        'BtPlatnik
        '
        Me.BtPlatnik.ImageIndex = 0
        Me.BtPlatnik.ImageList = Me.ImgListBt
        Me.BtPlatnik.Location = New System.Drawing.Point(399, 102)
        Me.BtPlatnik.Name = "BtPlatnik"
        Me.BtPlatnik.Size = New System.Drawing.Size(29, 26)
        Me.BtPlatnik.TabIndex = 20
        Me.BtPlatnik.Tag = "PLATNIK"
        '
        'BtLokal
        '
        Me.BtLokal.ImageIndex = 0
        Me.BtLokal.ImageList = Me.ImgListBt
        Me.BtLokal.Location = New System.Drawing.Point(399, 37)
        Me.BtLokal.Name = "BtLokal"
        Me.BtLokal.Size = New System.Drawing.Size(29, 26)
        Me.BtLokal.TabIndex = 5
        Me.BtLokal.Tag = "LOKAL"
        '
        'frmLokalPlatnikWlasciciel
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(449, 265)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLokalPlatnikWlasciciel"
        Me.Text = "Lokal / Płatnik / Właściciel"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents CboWlasciciel As System.Windows.Forms.ComboBox
    Friend WithEvents CboPlatnik As System.Windows.Forms.ComboBox
    Friend WithEvents LblWlasciciel As System.Windows.Forms.Label
    Friend WithEvents LblLokal As System.Windows.Forms.Label
    Friend WithEvents CboLokal As System.Windows.Forms.ComboBox
    Friend WithEvents LblPlatnik As System.Windows.Forms.Label
    Friend WithEvents BtWlasciciel As System.Windows.Forms.Button
    Friend WithEvents BtPlatnik As System.Windows.Forms.Button
    Friend WithEvents BtLokal As System.Windows.Forms.Button
End Class
