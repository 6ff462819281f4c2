<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackupFile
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ILstBt As System.Windows.Forms.ImageList
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents BtRestore As System.Windows.Forms.Button
    Friend WithEvents BtParametryPolaczenia As System.Windows.Forms.Button
    Friend WithEvents txtParametryPolaczenia As System.Windows.Forms.TextBox
    Friend WithEvents lblParametryPolaczenia As System.Windows.Forms.Label
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents BtPlik As System.Windows.Forms.Button
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents DlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CHWartosc As System.Windows.Forms.ColumnHeader
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBackupFile))
        Me.ILstBt = New System.Windows.Forms.ImageList(Me.components)
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.BtRestore = New System.Windows.Forms.Button
        Me.BtParametryPolaczenia = New System.Windows.Forms.Button
        Me.txtParametryPolaczenia = New System.Windows.Forms.TextBox
        Me.lblParametryPolaczenia = New System.Windows.Forms.Label
        Me.ListV = New System.Windows.Forms.ListView
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader
        Me.CHWartosc = New System.Windows.Forms.ColumnHeader
        Me.BtPlik = New System.Windows.Forms.Button
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.lblFileName = New System.Windows.Forms.Label
        Me.DlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(559, 405)
        '
        'ILstBt
        '
        Me.ILstBt.ImageStream = CType(resources.GetObject("ILstBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ILstBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ILstBt.Images.SetKeyName(0, "")
        Me.ILstBt.Images.SetKeyName(1, "")
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.BtRestore)
        Me.GBox.Controls.Add(Me.BtParametryPolaczenia)
        Me.GBox.Controls.Add(Me.txtParametryPolaczenia)
        Me.GBox.Controls.Add(Me.lblParametryPolaczenia)
        Me.GBox.Controls.Add(Me.ListV)
        Me.GBox.Controls.Add(Me.BtPlik)
        Me.GBox.Controls.Add(Me.txtFileName)
        Me.GBox.Controls.Add(Me.lblFileName)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(559, 405)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'BtRestore
        '
        Me.BtRestore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtRestore.ImageIndex = 1
        Me.BtRestore.ImageList = Me.ILstBt
        Me.BtRestore.Location = New System.Drawing.Point(19, 358)
        Me.BtRestore.Name = "BtRestore"
        Me.BtRestore.Size = New System.Drawing.Size(96, 27)
        Me.BtRestore.TabIndex = 7
        Me.BtRestore.Text = "Odtwórz"
        Me.BtRestore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtParametryPolaczenia
        '
        Me.BtParametryPolaczenia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtParametryPolaczenia.ImageIndex = 0
        Me.BtParametryPolaczenia.ImageList = Me.ILstBt
        Me.BtParametryPolaczenia.Location = New System.Drawing.Point(446, 69)
        Me.BtParametryPolaczenia.Name = "BtParametryPolaczenia"
        Me.BtParametryPolaczenia.Size = New System.Drawing.Size(90, 27)
        Me.BtParametryPolaczenia.TabIndex = 6
        Me.BtParametryPolaczenia.Text = "&Wybierz"
        Me.BtParametryPolaczenia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtParametryPolaczenia
        '
        Me.txtParametryPolaczenia.Enabled = False
        Me.txtParametryPolaczenia.Location = New System.Drawing.Point(19, 42)
        Me.txtParametryPolaczenia.Name = "txtParametryPolaczenia"
        Me.txtParametryPolaczenia.Size = New System.Drawing.Size(519, 22)
        Me.txtParametryPolaczenia.TabIndex = 5
        '
        'lblParametryPolaczenia
        '
        Me.lblParametryPolaczenia.Location = New System.Drawing.Point(19, 23)
        Me.lblParametryPolaczenia.Name = "lblParametryPolaczenia"
        Me.lblParametryPolaczenia.Size = New System.Drawing.Size(159, 19)
        Me.lblParametryPolaczenia.TabIndex = 4
        Me.lblParametryPolaczenia.Text = "Parametry połączenia"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHWartosc})
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(19, 198)
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(519, 139)
        Me.ListV.TabIndex = 3
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = ""
        Me.CHNazwa.Width = 150
        '
        'CHWartosc
        '
        Me.CHWartosc.Text = ""
        Me.CHWartosc.Width = 260
        '
        'BtPlik
        '
        Me.BtPlik.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtPlik.ImageIndex = 0
        Me.BtPlik.ImageList = Me.ILstBt
        Me.BtPlik.Location = New System.Drawing.Point(446, 148)
        Me.BtPlik.Name = "BtPlik"
        Me.BtPlik.Size = New System.Drawing.Size(90, 26)
        Me.BtPlik.TabIndex = 2
        Me.BtPlik.Text = "&Wybierz"
        Me.BtPlik.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(19, 120)
        Me.txtFileName.MaxLength = 255
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(519, 22)
        Me.txtFileName.TabIndex = 1
        '
        'lblFileName
        '
        Me.lblFileName.Location = New System.Drawing.Point(19, 102)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(159, 18)
        Me.lblFileName.TabIndex = 0
        Me.lblFileName.Text = "Plik kopii"
        '
        'DlgOpen
        '
        Me.DlgOpen.DefaultExt = "*.bak"
        Me.DlgOpen.Filter = "Pliki kopii|*.bak"
        Me.DlgOpen.ShowReadOnly = True
        Me.DlgOpen.Title = "Wskaż plik kopii"
        '
        'frmBackupFile
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(559, 442)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBackupFile"
        Me.Text = "Odtwarzanie danych z kopii"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
