<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDokumentZewnetrzny
    Inherits frmBaseDbItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentZewnetrzny))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.BtSaveAs = New System.Windows.Forms.Button()
        Me.ImageListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.BtScan = New System.Windows.Forms.Button()
        Me.BtOpen = New System.Windows.Forms.Button()
        Me.BtPreview = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtOpis = New System.Windows.Forms.TextBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtTypDokumentu = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(685, 367)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.Label3)
        Me.GBox01.Controls.Add(Me.TxtTypDokumentu)
        Me.GBox01.Controls.Add(Me.BtSaveAs)
        Me.GBox01.Controls.Add(Me.BtScan)
        Me.GBox01.Controls.Add(Me.BtOpen)
        Me.GBox01.Controls.Add(Me.BtPreview)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.TxtOpis)
        Me.GBox01.Controls.Add(Me.TxtNazwa)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(685, 367)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'BtSaveAs
        '
        Me.BtSaveAs.ImageIndex = 3
        Me.BtSaveAs.ImageList = Me.ImageListBt
        Me.BtSaveAs.Location = New System.Drawing.Point(534, 260)
        Me.BtSaveAs.Name = "BtSaveAs"
        Me.BtSaveAs.Size = New System.Drawing.Size(127, 70)
        Me.BtSaveAs.TabIndex = 18
        Me.BtSaveAs.Text = "Zapisz jako ..."
        Me.BtSaveAs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtSaveAs.UseVisualStyleBackColor = True
        '
        'ImageListBt
        '
        Me.ImageListBt.ImageStream = CType(resources.GetObject("ImageListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListBt.Images.SetKeyName(0, "Preview.ico")
        Me.ImageListBt.Images.SetKeyName(1, "Open.ico")
        Me.ImageListBt.Images.SetKeyName(2, "LABELS.ICO")
        Me.ImageListBt.Images.SetKeyName(3, "Save.ico")
        '
        'BtScan
        '
        Me.BtScan.ImageIndex = 2
        Me.BtScan.ImageList = Me.ImageListBt
        Me.BtScan.Location = New System.Drawing.Point(361, 260)
        Me.BtScan.Name = "BtScan"
        Me.BtScan.Size = New System.Drawing.Size(127, 70)
        Me.BtScan.TabIndex = 17
        Me.BtScan.Text = "Skanuj obraz ..."
        Me.BtScan.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtScan.UseVisualStyleBackColor = True
        '
        'BtOpen
        '
        Me.BtOpen.ImageIndex = 1
        Me.BtOpen.ImageList = Me.ImageListBt
        Me.BtOpen.Location = New System.Drawing.Point(188, 260)
        Me.BtOpen.Name = "BtOpen"
        Me.BtOpen.Size = New System.Drawing.Size(127, 70)
        Me.BtOpen.TabIndex = 16
        Me.BtOpen.Text = "Pobierz plik ..."
        Me.BtOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtOpen.UseVisualStyleBackColor = True
        '
        'BtPreview
        '
        Me.BtPreview.ImageIndex = 0
        Me.BtPreview.ImageList = Me.ImageListBt
        Me.BtPreview.Location = New System.Drawing.Point(21, 260)
        Me.BtPreview.Name = "BtPreview"
        Me.BtPreview.Size = New System.Drawing.Size(127, 70)
        Me.BtPreview.TabIndex = 15
        Me.BtPreview.Text = "Podgląd"
        Me.BtPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BtPreview.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 17)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Opis"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Tytuł dokumentu"
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(21, 100)
        Me.TxtOpis.MaxLength = 255
        Me.TxtOpis.Multiline = True
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(640, 66)
        Me.TxtOpis.TabIndex = 12
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(21, 42)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(640, 22)
        Me.TxtNazwa.TabIndex = 11
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 189)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 17)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Typ dokumentu"
        '
        'TxtTypDokumentu
        '
        Me.TxtTypDokumentu.Enabled = False
        Me.TxtTypDokumentu.Location = New System.Drawing.Point(21, 209)
        Me.TxtTypDokumentu.MaxLength = 200
        Me.TxtTypDokumentu.Name = "TxtTypDokumentu"
        Me.TxtTypDokumentu.Size = New System.Drawing.Size(110, 22)
        Me.TxtTypDokumentu.TabIndex = 19
        Me.TxtTypDokumentu.Tag = "DEFAULT"
        '
        'frmDokumentZewnetrzny
        '
        Me.ClientSize = New System.Drawing.Size(685, 404)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDokumentZewnetrzny"
        Me.Text = "Dokument połączony"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents BtSaveAs As System.Windows.Forms.Button
    Friend WithEvents BtScan As System.Windows.Forms.Button
    Friend WithEvents BtOpen As System.Windows.Forms.Button
    Friend WithEvents BtPreview As System.Windows.Forms.Button
    Friend WithEvents ImageListBt As System.Windows.Forms.ImageList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtTypDokumentu As System.Windows.Forms.TextBox
End Class
