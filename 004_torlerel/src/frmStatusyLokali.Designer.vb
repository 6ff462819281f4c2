<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatusyLokali
    Inherits frmBaseListV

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStatusyLokali))
        Me.ImageListV = New System.Windows.Forms.ImageList(Me.components)
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Text = "Statusy lokali"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa})
        Me.ListV.SmallImageList = Me.ImageListV
        '
        'ImageListV
        '
        Me.ImageListV.ImageStream = CType(resources.GetObject("ImageListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListV.Images.SetKeyName(0, "Info.ICO")
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 400
        '
        'frmStatusyLokali
        '
        Me.ClientSize = New System.Drawing.Size(622, 385)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStatusyLokali"
        Me.Text = "Statusy lokali"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageListV As System.Windows.Forms.ImageList
End Class
