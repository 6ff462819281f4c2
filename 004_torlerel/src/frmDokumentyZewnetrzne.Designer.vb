Imports PVSettingsTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmDokumentyZewnetrzne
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

    Friend WithEvents CHKNazwa As System.Windows.Forms.ColumnHeader

    Friend WithEvents ImgListListV As System.Windows.Forms.ImageList
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentyZewnetrzne))
        Me.CHKNazwa = New System.Windows.Forms.ColumnHeader
        Me.ImgListListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTop.SuspendLayout
        Me.SuspendLayout
        '
        'lblTitle
        '
        Me.lblTitle.Text = "Dokumenty"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHKNazwa})
        Me.ListV.SmallImageList = Me.ImgListListV
        '
        'CHKNazwa
        '
        Me.CHKNazwa.Text = "Nazwa / tytuł"
        Me.CHKNazwa.Width = 400
        '
        'ImgListListV
        '
        Me.ImgListListV.ImageStream = CType(resources.GetObject("ImgListListV.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImgListListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListListV.Images.SetKeyName(0, "CLIP07.ICO")
        '
        'frmDokumentyZewnetrzne
        '
        Me.ClientSize = New System.Drawing.Size(622, 385)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmDokumentyZewnetrzne"
        Me.Text = "Dokumenty"
        Me.PanelTop.ResumeLayout(false)
        Me.ResumeLayout(false)

    End Sub

End Class
