<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmKraj
	Inherits frmBaseDbItem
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
	Me.components = New System.ComponentModel.Container
	Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmKraj))
    Me.GBox = New System.Windows.Forms.GroupBox()
	Me.LblOpis = New System.Windows.Forms.Label()
	Me.TxtOpis = New System.Windows.Forms.TextBox()
	Me.LblNazwa = New System.Windows.Forms.Label()
	Me.TxtNazwa = New System.Windows.Forms.TextBox()
	Me.BtKod = New System.Windows.Forms.Button()
	Me.TxtKod = New System.Windows.Forms.Label()
	Me.Label2 = New System.Windows.Forms.Label()
	Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
	Me.PanelFill.SuspendLayout()
    Me.GBox.SuspendLayout()
	Me.SuspendLayout()
	'
	'PanelFill
	'
    Me.PanelFill.Controls.Add(Me.GBox)
	Me.PanelFill.Size = New System.Drawing.Size(415, 191)
	'
	'GBox
	'
    Me.GBox.Controls.Add(Me.BtKod)
	Me.GBox.Controls.Add(Me.TxtKod)
	Me.GBox.Controls.Add(Me.Label2)
	Me.GBox.Controls.Add(Me.LblOpis)
	Me.GBox.Controls.Add(Me.TxtOpis)
	Me.GBox.Controls.Add(Me.LblNazwa)
	Me.GBox.Controls.Add(Me.TxtNazwa)
    Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBox.Location = New System.Drawing.Point(0, 0)
    Me.GBox.Name = "GBox"
    Me.GBox.Size = New System.Drawing.Size(415, 191)
    Me.GBox.TabIndex = 101
    Me.GBox.TabStop = false
	'
	'LblOpis
	'
	Me.LblOpis.AutoSize = true
	Me.LblOpis.Location = New System.Drawing.Point(16, 80)
	Me.LblOpis.Name = "LblOpis"
	Me.LblOpis.Size = New System.Drawing.Size(32, 15)
	Me.LblOpis.TabIndex = 3
	Me.LblOpis.Text = "Opis"
	'
	'TxtOpis
	'
	Me.TxtOpis.Location = New System.Drawing.Point(16, 100)
	Me.TxtOpis.MaxLength = 255
	Me.TxtOpis.Multiline = true
	Me.TxtOpis.Name = "TxtOpis"
	Me.TxtOpis.Size = New System.Drawing.Size(383, 72)
	Me.TxtOpis.TabIndex = 2
	'
	'LblNazwa
	'
	Me.LblNazwa.AutoSize = true
	Me.LblNazwa.Location = New System.Drawing.Point(16, 24)
	Me.LblNazwa.Name = "LblNazwa"
	Me.LblNazwa.Size = New System.Drawing.Size(45, 15)
	Me.LblNazwa.TabIndex = 1
	Me.LblNazwa.Text = "Nazwa"
	'
	'TxtNazwa
	'
	Me.TxtNazwa.Location = New System.Drawing.Point(16, 44)
	Me.TxtNazwa.MaxLength = 200
	Me.TxtNazwa.Name = "TxtNazwa"
	Me.TxtNazwa.Size = New System.Drawing.Size(286, 20)
	Me.TxtNazwa.TabIndex = 0
	Me.TxtNazwa.Tag = "DEFAULT"
	'
	'BtKod
	'
	Me.BtKod.ImageIndex = 0
	Me.BtKod.ImageList = Me.ImgListBt
	Me.BtKod.Location = New System.Drawing.Point(372, 42)
	Me.BtKod.Name = "BtKod"
	Me.BtKod.Size = New System.Drawing.Size(27, 24)
	Me.BtKod.TabIndex = 23
	Me.BtKod.Tag = "KOD"
	'
	'TxtKod
	'
	Me.TxtKod.BackColor = System.Drawing.SystemColors.Window
	Me.TxtKod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
	Me.TxtKod.Location = New System.Drawing.Point(308, 45)
	Me.TxtKod.Name = "TxtKod"
	Me.TxtKod.Size = New System.Drawing.Size(58, 18)
	Me.TxtKod.TabIndex = 22
	Me.TxtKod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
	'
	'Label2
	'
	Me.Label2.AutoSize = true
	Me.Label2.Location = New System.Drawing.Point(309, 25)
	Me.Label2.Name = "Label2"
	Me.Label2.Size = New System.Drawing.Size(29, 15)
	Me.Label2.TabIndex = 21
	Me.Label2.Text = "Kod"
	Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
	'
	'ImgListBt
	'
	Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"),System.Windows.Forms.ImageListStreamer)
	Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
	Me.ImgListBt.Images.SetKeyName(0, "")
	'
	'FrmKraj
	'
	Me.Buttons = "OK;CLOSE"
	Me.ClientSize = New System.Drawing.Size(415, 228)
	Me.Name = "FrmKraj"
	Me.Text = "Kraj"
	Me.PanelFill.ResumeLayout(false)
    Me.GBox.ResumeLayout(false)
	Me.GBox.PerformLayout
	Me.ResumeLayout(false)

End Sub
    Friend WithEvents GBox As GroupBox
    Friend WithEvents LblOpis As Label
    Friend WithEvents TxtOpis As TextBox
    Friend WithEvents LblNazwa As Label
    Friend WithEvents TxtNazwa As TextBox
	Friend WithEvents BtKod As Button
	Friend WithEvents TxtKod As Label
	Friend WithEvents Label2 As Label
	Friend WithEvents ImgListBt As ImageList
End Class
