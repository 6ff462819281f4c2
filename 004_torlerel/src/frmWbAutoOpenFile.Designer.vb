<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWbAutoOpenFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWbAutoOpenFile))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboFormatPliku = New System.Windows.Forms.ComboBox()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.BtPlik = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPlik = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(774, 274)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.BtPlik)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.TxtPlik)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.CboFormatPliku)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(774, 274)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(21, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(211, 18)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Format pliku"
        '
        'CboFormatPliku
        '
        Me.CboFormatPliku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFormatPliku.Location = New System.Drawing.Point(21, 58)
        Me.CboFormatPliku.Name = "CboFormatPliku"
        Me.CboFormatPliku.Size = New System.Drawing.Size(732, 24)
        Me.CboFormatPliku.TabIndex = 29
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "")
        '
        'BtPlik
        '
        Me.BtPlik.ImageIndex = 0
        Me.BtPlik.ImageList = Me.ImgListBt
        Me.BtPlik.Location = New System.Drawing.Point(726, 170)
        Me.BtPlik.Name = "BtPlik"
        Me.BtPlik.Size = New System.Drawing.Size(27, 24)
        Me.BtPlik.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(287, 17)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Plik z zapisami operacji bankowych"
        '
        'TxtPlik
        '
        Me.TxtPlik.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPlik.Location = New System.Drawing.Point(21, 172)
        Me.TxtPlik.Name = "TxtPlik"
        Me.TxtPlik.Size = New System.Drawing.Size(699, 22)
        Me.TxtPlik.TabIndex = 31
        '
        'frmWbAutoOpenFile
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(774, 311)
        Me.Name = "frmWbAutoOpenFile"
        Me.Text = "Wczytaj plik"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CboFormatPliku As ComboBox
    Friend WithEvents ImgListBt As ImageList
    Friend WithEvents BtPlik As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtPlik As TextBox
End Class
