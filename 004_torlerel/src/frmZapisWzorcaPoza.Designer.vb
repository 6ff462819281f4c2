Partial Class frmZapisWzorcaPoza
    Inherits frmBaseItem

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
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblWskaznik As System.Windows.Forms.Label
    Friend WithEvents TxtWskaznik As System.Windows.Forms.TextBox
    Friend WithEvents LblNrKonta As System.Windows.Forms.Label
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents BtKonto As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents TxtNrKonta As System.Windows.Forms.TextBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents LblOpis As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZapisWzorcaPoza))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.TxtOpis = New System.Windows.Forms.TextBox
        Me.LblOpis = New System.Windows.Forms.Label
        Me.TxtNrKonta = New System.Windows.Forms.TextBox
        Me.LblWskaznik = New System.Windows.Forms.Label
        Me.TxtWskaznik = New System.Windows.Forms.TextBox
        Me.LblNrKonta = New System.Windows.Forms.Label
        Me.LblSort = New System.Windows.Forms.Label
        Me.TxtSort = New System.Windows.Forms.TextBox
        Me.BtKonto = New System.Windows.Forms.Button
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(669, 144)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtOpis)
        Me.GBox.Controls.Add(Me.LblOpis)
        Me.GBox.Controls.Add(Me.TxtNrKonta)
        Me.GBox.Controls.Add(Me.LblWskaznik)
        Me.GBox.Controls.Add(Me.TxtWskaznik)
        Me.GBox.Controls.Add(Me.LblNrKonta)
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.BtKonto)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(669, 144)
        Me.GBox.TabIndex = 105
        Me.GBox.TabStop = False
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(408, 51)
        Me.TxtOpis.MaxLength = 200
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(245, 22)
        Me.TxtOpis.TabIndex = 31
        '
        'LblOpis
        '
        Me.LblOpis.Location = New System.Drawing.Point(408, 32)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(235, 14)
        Me.LblOpis.TabIndex = 32
        Me.LblOpis.Text = "Opis"
        '
        'TxtNrKonta
        '
        Me.TxtNrKonta.Location = New System.Drawing.Point(110, 51)
        Me.TxtNrKonta.MaxLength = 50
        Me.TxtNrKonta.Name = "TxtNrKonta"
        Me.TxtNrKonta.Size = New System.Drawing.Size(120, 22)
        Me.TxtNrKonta.TabIndex = 1
        '
        'LblWskaznik
        '
        Me.LblWskaznik.Location = New System.Drawing.Point(274, 32)
        Me.LblWskaznik.Name = "LblWskaznik"
        Me.LblWskaznik.Size = New System.Drawing.Size(115, 14)
        Me.LblWskaznik.TabIndex = 30
        Me.LblWskaznik.Text = "Wskaźnik"
        Me.LblWskaznik.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWskaznik
        '
        Me.TxtWskaznik.Location = New System.Drawing.Point(278, 51)
        Me.TxtWskaznik.MaxLength = 10
        Me.TxtWskaznik.Name = "TxtWskaznik"
        Me.TxtWskaznik.Size = New System.Drawing.Size(111, 22)
        Me.TxtWskaznik.TabIndex = 3
        Me.TxtWskaznik.Tag = ""
        Me.TxtWskaznik.Text = "0,00"
        Me.TxtWskaznik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblNrKonta
        '
        Me.LblNrKonta.Location = New System.Drawing.Point(110, 32)
        Me.LblNrKonta.Name = "LblNrKonta"
        Me.LblNrKonta.Size = New System.Drawing.Size(140, 14)
        Me.LblNrKonta.TabIndex = 28
        Me.LblNrKonta.Text = "Konto księgowe"
        '
        'LblSort
        '
        Me.LblSort.Location = New System.Drawing.Point(24, 33)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(72, 14)
        Me.LblSort.TabIndex = 24
        Me.LblSort.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(24, 52)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(67, 22)
        Me.TxtSort.TabIndex = 0
        Me.TxtSort.Tag = ""
        '
        'BtKonto
        '
        Me.BtKonto.ImageIndex = 0
        Me.BtKonto.ImageList = Me.ImgListBt
        Me.BtKonto.Location = New System.Drawing.Point(235, 51)
        Me.BtKonto.Name = "BtKonto"
        Me.BtKonto.Size = New System.Drawing.Size(24, 23)
        Me.BtKonto.TabIndex = 2
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'frmZapisWzorcaPoza
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(669, 144)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmZapisWzorcaPoza"
        Me.Text = "Zapis wzorca pozaksięgowego"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
