<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKwotaRaportuKs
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
    Friend WithEvents ImgList As System.Windows.Forms.ImageList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents TxtMnoznik As System.Windows.Forms.TextBox
    Friend WithEvents ChkMnoznik As System.Windows.Forms.CheckBox
    Friend WithEvents CboTypKwoty As System.Windows.Forms.ComboBox
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents LblKonto As System.Windows.Forms.Label
    Friend WithEvents BtKonto As System.Windows.Forms.Button
    Friend WithEvents TxtKonto As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKwotaRaportuKs))
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.TxtMnoznik = New System.Windows.Forms.TextBox()
        Me.ChkMnoznik = New System.Windows.Forms.CheckBox()
        Me.CboTypKwoty = New System.Windows.Forms.ComboBox()
        Me.LblKwota = New System.Windows.Forms.Label()
        Me.LblKonto = New System.Windows.Forms.Label()
        Me.BtKonto = New System.Windows.Forms.Button()
        Me.TxtKonto = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(567, 239)
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "")
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtMnoznik)
        Me.GBox.Controls.Add(Me.ChkMnoznik)
        Me.GBox.Controls.Add(Me.CboTypKwoty)
        Me.GBox.Controls.Add(Me.LblKwota)
        Me.GBox.Controls.Add(Me.LblKonto)
        Me.GBox.Controls.Add(Me.BtKonto)
        Me.GBox.Controls.Add(Me.TxtKonto)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(567, 239)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'TxtMnoznik
        '
        Me.TxtMnoznik.Location = New System.Drawing.Point(19, 180)
        Me.TxtMnoznik.MaxLength = 10
        Me.TxtMnoznik.Name = "TxtMnoznik"
        Me.TxtMnoznik.Size = New System.Drawing.Size(120, 22)
        Me.TxtMnoznik.TabIndex = 22
        Me.TxtMnoznik.Text = "1,00"
        Me.TxtMnoznik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkMnoznik
        '
        Me.ChkMnoznik.Location = New System.Drawing.Point(19, 152)
        Me.ChkMnoznik.Name = "ChkMnoznik"
        Me.ChkMnoznik.Size = New System.Drawing.Size(159, 28)
        Me.ChkMnoznik.TabIndex = 21
        Me.ChkMnoznik.Text = "Pomnóż wynik przez"
        '
        'CboTypKwoty
        '
        Me.CboTypKwoty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypKwoty.Location = New System.Drawing.Point(19, 106)
        Me.CboTypKwoty.Name = "CboTypKwoty"
        Me.CboTypKwoty.Size = New System.Drawing.Size(226, 24)
        Me.CboTypKwoty.TabIndex = 20
        '
        'LblKwota
        '
        Me.LblKwota.Location = New System.Drawing.Point(19, 88)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(139, 14)
        Me.LblKwota.TabIndex = 19
        Me.LblKwota.Text = "Kwota"
        '
        'LblKonto
        '
        Me.LblKonto.Location = New System.Drawing.Point(19, 23)
        Me.LblKonto.Name = "LblKonto"
        Me.LblKonto.Size = New System.Drawing.Size(139, 14)
        Me.LblKonto.TabIndex = 18
        Me.LblKonto.Text = "Konto"
        '
        'BtKonto
        '
        Me.BtKonto.ImageIndex = 0
        Me.BtKonto.ImageList = Me.ImgList
        Me.BtKonto.Location = New System.Drawing.Point(505, 42)
        Me.BtKonto.Name = "BtKonto"
        Me.BtKonto.Size = New System.Drawing.Size(24, 23)
        Me.BtKonto.TabIndex = 17
        '
        'TxtKonto
        '
        Me.TxtKonto.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKonto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKonto.Location = New System.Drawing.Point(19, 42)
        Me.TxtKonto.Name = "TxtKonto"
        Me.TxtKonto.Size = New System.Drawing.Size(480, 20)
        Me.TxtKonto.TabIndex = 16
        Me.TxtKonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmKwotaRaportuKs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(567, 276)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmKwotaRaportuKs"
        Me.Text = "Konto / kwota pozycji"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
