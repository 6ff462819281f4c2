Partial Class PVCtlCboSumyZapisow
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents ImgList As System.Windows.Forms.ImageList
    Friend WithEvents PnlBt As System.Windows.Forms.Panel
    Friend WithEvents BtHideListV As System.Windows.Forms.Button
    Friend WithEvents BtDropDown As System.Windows.Forms.Button
    Friend WithEvents LblKwotaMa As System.Windows.Forms.Label
    Friend WithEvents LblKwotaWn As System.Windows.Forms.Label
    Friend WithEvents LblNazwaKonta As System.Windows.Forms.Label
    Friend WithEvents LblNrKonta As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PVCtlCboSumyZapisow))
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlBt = New System.Windows.Forms.Panel
        Me.BtHideListV = New System.Windows.Forms.Button
        Me.BtDropDown = New System.Windows.Forms.Button
        Me.LblKwotaMa = New System.Windows.Forms.Label
        Me.LblKwotaWn = New System.Windows.Forms.Label
        Me.LblNazwaKonta = New System.Windows.Forms.Label
        Me.LblNrKonta = New System.Windows.Forms.Label
        Me.PnlBt.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImgList
        '
        Me.ImgList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImgList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'PnlBt
        '
        Me.PnlBt.BackColor = System.Drawing.SystemColors.Window
        Me.PnlBt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlBt.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtHideListV, Me.BtDropDown})
        Me.PnlBt.Location = New System.Drawing.Point(500, 0)
        Me.PnlBt.Name = "PnlBt"
        Me.PnlBt.Size = New System.Drawing.Size(21, 20)
        Me.PnlBt.TabIndex = 13
        '
        'BtHideListV
        '
        Me.BtHideListV.BackColor = System.Drawing.SystemColors.Control
        Me.BtHideListV.Image = CType(resources.GetObject("BtHideListV.Image"), System.Drawing.Bitmap)
        Me.BtHideListV.ImageIndex = 0
        Me.BtHideListV.ImageList = Me.ImgList
        Me.BtHideListV.Name = "BtHideListV"
        Me.BtHideListV.Size = New System.Drawing.Size(17, 16)
        Me.BtHideListV.TabIndex = 8
        Me.BtHideListV.Visible = False
        '
        'BtDropDown
        '
        Me.BtDropDown.BackColor = System.Drawing.SystemColors.Control
        Me.BtDropDown.Image = CType(resources.GetObject("BtDropDown.Image"), System.Drawing.Bitmap)
        Me.BtDropDown.ImageIndex = 0
        Me.BtDropDown.ImageList = Me.ImgList
        Me.BtDropDown.Name = "BtDropDown"
        Me.BtDropDown.Size = New System.Drawing.Size(17, 16)
        Me.BtDropDown.TabIndex = 7
        '
        'LblKwotaMa
        '
        Me.LblKwotaMa.BackColor = System.Drawing.SystemColors.Window
        Me.LblKwotaMa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKwotaMa.Location = New System.Drawing.Point(400, 0)
        Me.LblKwotaMa.Name = "LblKwotaMa"
        Me.LblKwotaMa.Size = New System.Drawing.Size(100, 20)
        Me.LblKwotaMa.TabIndex = 12
        Me.LblKwotaMa.Text = "0,00"
        Me.LblKwotaMa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblKwotaWn
        '
        Me.LblKwotaWn.BackColor = System.Drawing.SystemColors.Window
        Me.LblKwotaWn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKwotaWn.Location = New System.Drawing.Point(300, 0)
        Me.LblKwotaWn.Name = "LblKwotaWn"
        Me.LblKwotaWn.Size = New System.Drawing.Size(100, 20)
        Me.LblKwotaWn.TabIndex = 11
        Me.LblKwotaWn.Text = "0,00"
        Me.LblKwotaWn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNazwaKonta
        '
        Me.LblNazwaKonta.BackColor = System.Drawing.SystemColors.Window
        Me.LblNazwaKonta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNazwaKonta.Location = New System.Drawing.Point(100, 0)
        Me.LblNazwaKonta.Name = "LblNazwaKonta"
        Me.LblNazwaKonta.Size = New System.Drawing.Size(200, 20)
        Me.LblNazwaKonta.TabIndex = 10
        Me.LblNazwaKonta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNrKonta
        '
        Me.LblNrKonta.BackColor = System.Drawing.SystemColors.Window
        Me.LblNrKonta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNrKonta.Name = "LblNrKonta"
        Me.LblNrKonta.Size = New System.Drawing.Size(100, 20)
        Me.LblNrKonta.TabIndex = 9
        Me.LblNrKonta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PVCtlCboSumyZapisow
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PnlBt, Me.LblKwotaMa, Me.LblKwotaWn, Me.LblNazwaKonta, Me.LblNrKonta})
        Me.Name = "PVCtlCboSumyZapisow"
        Me.Size = New System.Drawing.Size(600, 84)
        Me.PnlBt.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
