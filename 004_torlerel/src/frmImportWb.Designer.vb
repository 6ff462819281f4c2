<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportWb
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents LblRejestr As System.Windows.Forms.Label
    Friend WithEvents CboRejestr As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents BtPlik As System.Windows.Forms.Button
    Friend WithEvents BtImport As System.Windows.Forms.Button
    Friend WithEvents CboFormatPliku As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboFormatCsv As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPlik As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportWb))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtPlik = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.BtImport = New System.Windows.Forms.Button()
        Me.CboFormatPliku = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPlik = New System.Windows.Forms.TextBox()
        Me.LblRejestr = New System.Windows.Forms.Label()
        Me.CboRejestr = New System.Windows.Forms.ComboBox()
        Me.LblOkres = New System.Windows.Forms.Label()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboFormatCsv = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(531, 386)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.Label3)
        Me.GBox01.Controls.Add(Me.CboFormatCsv)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.BtPlik)
        Me.GBox01.Controls.Add(Me.BtImport)
        Me.GBox01.Controls.Add(Me.CboFormatPliku)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.TxtPlik)
        Me.GBox01.Controls.Add(Me.LblRejestr)
        Me.GBox01.Controls.Add(Me.CboRejestr)
        Me.GBox01.Controls.Add(Me.LblOkres)
        Me.GBox01.Controls.Add(Me.CboOkres)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(531, 386)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 17)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Format pliku"
        '
        'BtPlik
        '
        Me.BtPlik.ImageIndex = 0
        Me.BtPlik.ImageList = Me.ImgListBt
        Me.BtPlik.Location = New System.Drawing.Point(492, 175)
        Me.BtPlik.Name = "BtPlik"
        Me.BtPlik.Size = New System.Drawing.Size(27, 24)
        Me.BtPlik.TabIndex = 2
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "")
        '
        'BtImport
        '
        Me.BtImport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtImport.ImageIndex = 1
        Me.BtImport.ImageList = Me.ImgListBt
        Me.BtImport.Location = New System.Drawing.Point(428, 312)
        Me.BtImport.Name = "BtImport"
        Me.BtImport.Size = New System.Drawing.Size(91, 28)
        Me.BtImport.TabIndex = 5
        Me.BtImport.Text = "Importuj"
        Me.BtImport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CboFormatPliku
        '
        Me.CboFormatPliku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFormatPliku.Location = New System.Drawing.Point(19, 39)
        Me.CboFormatPliku.Name = "CboFormatPliku"
        Me.CboFormatPliku.Size = New System.Drawing.Size(500, 24)
        Me.CboFormatPliku.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(19, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(293, 17)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Plik z zapisami operacji bankowych"
        '
        'TxtPlik
        '
        Me.TxtPlik.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPlik.Location = New System.Drawing.Point(19, 177)
        Me.TxtPlik.Name = "TxtPlik"
        Me.TxtPlik.Size = New System.Drawing.Size(467, 22)
        Me.TxtPlik.TabIndex = 1
        '
        'LblRejestr
        '
        Me.LblRejestr.Location = New System.Drawing.Point(134, 224)
        Me.LblRejestr.Name = "LblRejestr"
        Me.LblRejestr.Size = New System.Drawing.Size(212, 21)
        Me.LblRejestr.TabIndex = 20
        Me.LblRejestr.Text = "Rejestr dokumentów"
        Me.LblRejestr.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboRejestr
        '
        Me.CboRejestr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRejestr.Location = New System.Drawing.Point(134, 249)
        Me.CboRejestr.Name = "CboRejestr"
        Me.CboRejestr.Size = New System.Drawing.Size(385, 24)
        Me.CboRejestr.TabIndex = 4
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(19, 224)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(108, 21)
        Me.LblOkres.TabIndex = 17
        Me.LblOkres.Text = "Okres księgowy"
        Me.LblOkres.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(19, 249)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(101, 24)
        Me.CboOkres.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 17)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Format pliku"
        '
        'CboFormatCsv
        '
        Me.CboFormatCsv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFormatCsv.Location = New System.Drawing.Point(19, 105)
        Me.CboFormatCsv.Name = "CboFormatCsv"
        Me.CboFormatCsv.Size = New System.Drawing.Size(500, 24)
        Me.CboFormatCsv.TabIndex = 27
        '
        'frmImportWb
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(531, 423)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportWb"
        Me.Text = "Import wyciągów bankowych"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
