<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial NotInheritable Class frmImportOdczyty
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportOdczyty))
        Me.LblFormatPliku = New System.Windows.Forms.Label()
        Me.CboFormatPliku = New System.Windows.Forms.ComboBox()
        Me.TxtFileNameAndPath = New System.Windows.Forms.TextBox()
        Me.LblFileName = New System.Windows.Forms.Label()
        Me.BtFile = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.LblOpis = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.LblOpis)
        Me.PanelFill.Controls.Add(Me.BtFile)
        Me.PanelFill.Controls.Add(Me.LblFileName)
        Me.PanelFill.Controls.Add(Me.TxtFileNameAndPath)
        Me.PanelFill.Controls.Add(Me.CboFormatPliku)
        Me.PanelFill.Controls.Add(Me.LblFormatPliku)
        Me.PanelFill.Size = New System.Drawing.Size(699, 491)
        '
        'LblFormatPliku
        '
        Me.LblFormatPliku.AutoSize = True
        Me.LblFormatPliku.Location = New System.Drawing.Point(56, 62)
        Me.LblFormatPliku.Name = "LblFormatPliku"
        Me.LblFormatPliku.Size = New System.Drawing.Size(85, 17)
        Me.LblFormatPliku.TabIndex = 0
        Me.LblFormatPliku.Text = "Format pliku"
        '
        'CboFormatPliku
        '
        Me.CboFormatPliku.FormattingEnabled = True
        Me.CboFormatPliku.Location = New System.Drawing.Point(59, 82)
        Me.CboFormatPliku.Name = "CboFormatPliku"
        Me.CboFormatPliku.Size = New System.Drawing.Size(554, 24)
        Me.CboFormatPliku.TabIndex = 1
        '
        'TxtFileNameAndPath
        '
        Me.TxtFileNameAndPath.Location = New System.Drawing.Point(59, 173)
        Me.TxtFileNameAndPath.MaxLength = 512
        Me.TxtFileNameAndPath.Name = "TxtFileNameAndPath"
        Me.TxtFileNameAndPath.Size = New System.Drawing.Size(554, 22)
        Me.TxtFileNameAndPath.TabIndex = 2
        '
        'LblFileName
        '
        Me.LblFileName.AutoSize = True
        Me.LblFileName.Location = New System.Drawing.Point(56, 153)
        Me.LblFileName.Name = "LblFileName"
        Me.LblFileName.Size = New System.Drawing.Size(83, 17)
        Me.LblFileName.TabIndex = 3
        Me.LblFileName.Text = "Nazwa pliku"
        '
        'BtFile
        '
        Me.BtFile.ImageIndex = 0
        Me.BtFile.ImageList = Me.ImgListBt
        Me.BtFile.Location = New System.Drawing.Point(619, 173)
        Me.BtFile.Name = "BtFile"
        Me.BtFile.Size = New System.Drawing.Size(24, 24)
        Me.BtFile.TabIndex = 4
        Me.BtFile.UseVisualStyleBackColor = True
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "OpenBt.ico")
        '
        'LblOpis
        '
        Me.LblOpis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblOpis.Location = New System.Drawing.Point(56, 248)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(587, 219)
        Me.LblOpis.TabIndex = 5
        '
        'frmImportOdczyty
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(699, 528)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportOdczyty"
        Me.Text = "Plik z odczytami"
        Me.PanelFill.ResumeLayout(False)
        Me.PanelFill.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblFormatPliku As Label
    Friend WithEvents BtFile As Button
    Friend WithEvents ImgListBt As ImageList
    Friend WithEvents LblFileName As Label
    Friend WithEvents TxtFileNameAndPath As TextBox
    Friend WithEvents CboFormatPliku As ComboBox
    Friend WithEvents LblOpis As Label
End Class
